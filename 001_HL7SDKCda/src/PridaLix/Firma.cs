using System;
using System.Security.Cryptography.Pkcs;
using System.Security.Cryptography.X509Certificates;

namespace PridaLix
{
    /// <summary>
    /// PKCS#7/CMS signing (content attached, signing time included) of the CDA files with the
    /// doctor's certificate, and reading the content back out of a signed file.
    /// </summary>
    internal static class Firma
    {
        /// <summary>Signs data with cert; null when it cannot be signed.</summary>
        public static byte[] SignP7m(byte[] data, X509Certificate2 cert)
        {
            try
            {
                SignedCms cms = new SignedCms(new ContentInfo(data), false);
                CmsSigner signer = new CmsSigner(SubjectIdentifierType.IssuerAndSerialNumber, cert);
                signer.IncludeOption = X509IncludeOption.EndCertOnly;
                signer.SignedAttributes.Add(new Pkcs9SigningTime(DateTime.Now));
                cms.ComputeSignature(signer, true);
                return cms.Encode();
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>Returns the signed content of a p7m, after checking its signature.</summary>
        public static byte[] DecodeP7m(byte[] p7m, X509Certificate2 cert)
        {
            SignedCms cms = new SignedCms();
            cms.Decode(p7m);
            cms.CheckSignature(true);
            return cms.ContentInfo.Content;
        }
    }
}
