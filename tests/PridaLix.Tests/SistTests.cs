/*
 * Runs the SIST client class through three jobs against a running service: reading the doctor's
 * roles, the consent flow for a new patient, and sending a queued signed CDA. SIST returns most
 * results through static fields (descrizioneASLMedico, last_agreements_response,
 * last_set_agreements_response, inQueue, isFSEOnline), so each assertion reads what the call just
 * before it left there. NuovoCf gives each run patient codes the service has not seen yet.
 * Pennetta creates the doctor's PFX on first use, and the queue test calls it before it signs
 * anything.
 */
using System;
using System.Diagnostics;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using Xunit;

namespace PridaLix.Tests
{
    /// <summary>
    /// SIST jobs as the DorvoNor connector calls them, against the SIST stand-in (stubs/Services) at the
    /// address in the library's settings.
    /// </summary>
    [Collection("sist")]
    public class SistTests
    {
        /// <summary>
        /// The doctor's code serves as the login passed to every SIST call, as the certificate
        /// subject and PFX file name, and as the first part of queued file names.
        /// </summary>
        internal const string Medico = "DCTMRC70A01H501X";
        /// <summary>
        /// Added to the tick value so two calls within the same tick still give different codes; it
        /// is static, so it keeps growing across every call in the process.
        /// </summary>
        private static int ultimo;

        /// <summary>A patient tax code of this run only (the stand-ins keep what earlier runs sent).</summary>
        internal static string NuovoCf(string prefisso)
        {
            // Ticks divided by 1000 (units of 100 microseconds), plus the counter, taken modulo
            // 10^10 and padded to ten digits. Example: ticks/1000 = 638000000001234 and ultimo 1
            // give 638000000001235, whose last ten digits make VRDGPP0000001235.
            return prefisso + ((DateTime.UtcNow.Ticks / 1000 + ++ultimo) % 10000000000L).ToString("0000000000");
        }

        /// <summary>The doctor's certificate (the smart card): a PFX beside the program, made with openssl when absent.</summary>
        internal static void Pennetta()
        {
            string dir = Path.Combine(Application.StartupPath, "pennetta");
            string pfx = Path.Combine(dir, Medico + ".pfx");
            // Returns early when the PFX is already there, so the key pair is made once and later
            // runs reuse it.
            if (File.Exists(pfx)) return;
            Directory.CreateDirectory(dir);
            // The PEM files go to a GUID-named temp folder that is deleted at the end, so only the
            // PFX stays beside the program.
            string tmp = Path.Combine(Path.GetTempPath(), "pennetta-" + Guid.NewGuid().ToString("N"));
            Directory.CreateDirectory(tmp);
            // Makes a self-signed certificate with an unencrypted key (-nodes), subject CN set to
            // the doctor's code, valid for 3650 days.
            Run("openssl", "req -x509 -newkey rsa:2048 -nodes -days 3650 -subj /CN=" + Medico + " -keyout " + tmp + "/k.pem -out " + tmp + "/c.pem");
            // Packs key and certificate into the PFX with an empty password ("pass:" with nothing
            // after it) and SHA1/3DES key, certificate and MAC algorithms in place of the tool's
            // defaults.
            Run("openssl", "pkcs12 -export -inkey " + tmp + "/k.pem -in " + tmp + "/c.pem -out " + pfx + " -passout pass: -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1");
            Directory.Delete(tmp, true);
        }

        /// <summary>
        /// Starts the tool directly (no shell) and fails the calling test unless it exits with 0,
        /// so a missing or failing openssl stops Pennetta with an assertion.
        /// </summary>
        private static void Run(string exe, string args)
        {
            var p = Process.Start(new ProcessStartInfo(exe, args) { UseShellExecute = false, RedirectStandardError = true, RedirectStandardOutput = true });
            // Standard error is read to the end before WaitForExit; its text is discarded and only
            // the exit code is checked.
            p.StandardError.ReadToEnd();
            p.WaitForExit();
            Assert.Equal(0, p.ExitCode);
        }

        [Fact]
        public void Ruoli_OperatoreDellAsl()
        {
            // The call returns nothing useful here and stores the ASL description in the static
            // descrizioneASLMedico, which the assertion reads.
            new SIST().callGetRuoliStruttureOperatore(Medico);

            Assert.Equal("ASL 101", SIST.descrizioneASLMedico);
        }

        [Fact]
        public void Consensi_InformativaPoiAlimentazioneEConsultazione()
        {
            string paziente = NuovoCf("VRDGPP");
            SIST sist = new SIST();

            // The patient code is new to the service, so this first read shows the untouched
            // state: informativa "none" and the three consents in their fixed order.
            sist.callGetAgreements(Medico, paziente);
            Assert.Equal("none", SIST.last_agreements_response.isInformativaAccettata);
            Assert.Equal(new[] { "Alimentazione", "Consultazione", "Pregresso" }, SIST.last_agreements_response.consensoList.Select(c => c.name).ToArray());

            // Setting consents before the privacy notice is accepted is refused, and
            // last_set_agreements_response comes back false.
            sist.callSetAgreements(Medico, paziente, "", "", false, true, true, false);
            Assert.False(SIST.last_set_agreements_response);

            // Once callConsensoPrivacy accepts the notice and the agreements are read again, the
            // same kind of set call succeeds.
            Assert.True(sist.callConsensoPrivacy(Medico, paziente, true));
            sist.callGetAgreements(Medico, paziente);
            sist.callSetAgreements(Medico, paziente, "", "", true, true, false, false);
            Assert.True(SIST.last_set_agreements_response);
            Assert.True(sist.callConsensoPregresso(Medico, paziente, "", "", true));

            sist.callGetAgreements(Medico, paziente);
            Assert.Equal("true", SIST.last_agreements_response.isInformativaAccettata);
            // The values come back as strings in the same order as the names; Pregresso reads true
            // from the separate callConsensoPregresso call.
            Assert.Equal(new[] { "true", "false", "true" }, SIST.last_agreements_response.consensoList.Select(c => c.value).ToArray());
        }

        [Fact]
        public void Coda_ProcessQueueInviaIlCdaFirmatoESpostaIlFile()
        {
            // The signing below needs the doctor's PFX.
            Pennetta();
            string coda = Path.Combine(Application.StartupPath, "coda_invio");
            string inviati = Path.Combine(Application.StartupPath, "cda_inviati");
            Directory.CreateDirectory(coda);
            Directory.CreateDirectory(inviati);
            // An offline prescription: the IUP made by the client, the CDA signed with the doctor's card.
            string iup = "O" + DateTime.Now.Ticks.ToString().Substring(6);
            HL7SDK.Cda.ClinicalDocument doc = CdaHelper.generaCda(iup, null, DateTime.Now, CdaHelperTests.Paziente("SSN"), "Regione Telbelia", "febbre", "780.6", "", "",
                new System.Collections.Generic.List<prescrizione_generica> { new prescrizione_generica { codice = "012345678", descrizione = "TACHIPIRINA", quantita = 1 } },
                Medico, "123456", "Marco", "Dottori", "101", "", null, false, "1", null);
            // The unsigned XML and the signed .p7m share the doctor-IUP stem. Only the .p7m, with
            // its -N-S suffix, is checked as sent and moved.
            string xml = Path.Combine(coda, Medico + "-" + iup + ".xml");
            doc.Save(xml);
            string nome = Medico + "-" + iup + "-N-S.xml.p7m";
            // Signs the bytes of the saved XML into a PKCS#7 envelope with the doctor's personal
            // certificate.
            File.WriteAllBytes(Path.Combine(coda, nome), Firma.SignP7m(File.ReadAllBytes(xml), Certificati.getCertificatoPersonale(Medico)));
            try
            {
                // A pass that fails on the move (the file is already among the sent ones) leaves the queue free for the next.
                File.WriteAllText(Path.Combine(inviati, nome), "");
                // processQueue lets the IOException from the blocked move escape. Removing the
                // blocking file on the next line lets the second pass show the first one left
                // nothing stuck.
                Assert.ThrowsAny<IOException>(() => new SIST().processQueue(true));
                File.Delete(Path.Combine(inviati, nome));
                new SIST().processQueue(true);

                Assert.True(File.Exists(Path.Combine(inviati, nome)));
                Assert.False(File.Exists(Path.Combine(coda, nome)));
                // inQueue and isFSEOnline are static, so they show the state the last pass left
                // behind.
                Assert.Equal(0, SIST.inQueue);
                Assert.True(SIST.isFSEOnline);
            }
            finally
            {
                // Runs whether or not the assertions pass. When the test passes, the .p7m has
                // already left the queue, so only the XML and the sent copy need removing.
                File.Delete(xml);
                File.Delete(Path.Combine(inviati, nome));
            }
        }
    }
}
