using System;
using System.Windows.Forms;

namespace DorvoNor
{
    static class Program
    {
        /// <summary>
        /// Starts the connector: its window publishes SIST on tcp 8283 and shows what the library logs.
        /// </summary>
        [STAThread]
        static void Main()
        {
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new frmDorvoNor());
        }
    }
}
