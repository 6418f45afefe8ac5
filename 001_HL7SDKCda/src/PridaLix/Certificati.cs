using System;
using System.IO;
using System.Security.Cryptography.X509Certificates;
using System.Windows.Forms;

namespace PridaLix
{
    /// <summary>
    /// The doctor's personal certificate (the smart card): the first certificate with a private key
    /// in the user's personal store whose subject holds the doctor's tax code, otherwise the file
    /// &lt;CartellaCertificati&gt;/&lt;CF&gt;.pfx beside the program.
    /// </summary>
    internal static class Certificati
    {
        public static X509Certificate2 getCertificatoPersonale(string cf)
        {
            X509Store store = new X509Store(StoreName.My, StoreLocation.CurrentUser);
            try
            {
                store.Open(OpenFlags.ReadOnly);
                foreach (X509Certificate2 c in store.Certificates)
                    if (c.HasPrivateKey && c.Subject.ToUpper().Contains(cf.ToUpper()) && DateTime.Now <= c.NotAfter)
                        return c;
            }
            catch (Exception)
            {
            }
            finally
            {
                store.Close();
            }
            string file = Path.Combine(Path.Combine(Application.StartupPath, Properties.Settings.Default.CartellaCertificati), cf.ToUpper() + ".pfx");
            if (!File.Exists(file))
                throw new Exception("Certificato del medico " + cf + " non trovato: inserire la smart card.");
            return new X509Certificate2(file, Properties.Settings.Default.PasswordCertificati, X509KeyStorageFlags.Exportable);
        }

        /// <summary>The certificate used for documents sent to the FSE (the same smart card).</summary>
        public static X509Certificate2 getCertificatoPersonaleFSE(string cf)
        {
            return getCertificatoPersonale(cf);
        }
    }
}
