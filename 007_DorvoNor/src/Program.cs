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
            // SIST's service calls run on this window thread (frmConsenso); Mono's web requests would post their
            // completion to a WinForms synchronization context that the waiting thread never pumps.
            WindowsFormsSynchronizationContext.AutoInstall = false;
            Application.EnableVisualStyles();
            Application.SetCompatibleTextRenderingDefault(false);
            Application.Run(new frmDorvoNor());
        }
    }
}
