/*
 * Builds one application block per instance from the settings' name and vendor, the assembly
 * version, a random 16-byte nonce and the UTC creation time, and hashes these with the application
 * key. Both Get methods copy the same values into the datiApplicativo types of ServiceReference2
 * and ServiceReference3, so one instance yields the same nonce for both.
 */
using System;
using System.Reflection;
using System.Security.Cryptography;
using System.Text;

namespace PridaLix
{
    /// <summary>
    /// The application block every SIST call carries: name, vendor and version of the application,
    /// a fresh nonce and creation time, and applDigest = Base64(SHA1(nonce + created + application
    /// key)), the key being the one issued to the application (settings).
    /// </summary>
    internal class DatiApplicativoManager
    {
        private string nome, produttore, versione, nonce, created, applDigest;

        public DatiApplicativoManager()
        {
            Properties.Settings settings = Properties.Settings.Default;
            nome = settings.NomeApplicativo;
            produttore = settings.ProduttoreApplicativo;
            versione = Assembly.GetExecutingAssembly().GetName().Version.ToString();
            byte[] nonceBytes = new byte[16];
            using (RandomNumberGenerator rng = RandomNumberGenerator.Create())
                rng.GetBytes(nonceBytes);
            nonce = Convert.ToBase64String(nonceBytes);
            // Invariant culture keeps the 20-character text the same on any machine locale, since
            // the same text goes into the digest and the message.
            created = DateTime.UtcNow.ToString("yyyy-MM-ddTHH:mm:ssZ", System.Globalization.CultureInfo.InvariantCulture);
            // A null key counts as empty, so the digest is then built from the nonce and time
            // alone.
            byte[] rest = Encoding.UTF8.GetBytes(created + (settings.ChiaveApplicativo ?? ""));
            // The hash covers the raw 16 nonce bytes, not their Base64 text, followed by the UTF-8
            // bytes of the time and key.
            byte[] all = new byte[nonceBytes.Length + rest.Length];
            Buffer.BlockCopy(nonceBytes, 0, all, 0, nonceBytes.Length);
            Buffer.BlockCopy(rest, 0, all, nonceBytes.Length, rest.Length);
            using (SHA1 sha = SHA1.Create())
                applDigest = Convert.ToBase64String(sha.ComputeHash(all));
        }

        public ServiceReference2.datiApplicativo GetDatiApplicativo2()
        {
            return new ServiceReference2.datiApplicativo() { nome = nome, produttore = produttore, versione = versione, nonce = nonce, created = created, applDigest = applDigest };
        }

        public ServiceReference3.datiApplicativo GetDatiApplicativo3()
        {
            return new ServiceReference3.datiApplicativo() { nome = nome, produttore = produttore, versione = versione, nonce = nonce, created = created, applDigest = applDigest };
        }
    }
}
