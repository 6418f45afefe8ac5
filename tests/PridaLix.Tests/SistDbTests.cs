/*
 * Sets up rows in the doctor's database through RalreNia's own save methods plus direct SQL, then
 * calls SIST operations and checks their return strings, the static fields SIST fills
 * (last_check_response, elencoAssistiti, elencoEsenti, last_fse_query, last_retrieve_document) and
 * the files in the send queue folders. The constructor points RalreNia's static database at the
 * fixture's catalog, calls SistTests.Pennetta and creates the coda_invio and cda_inviati folders
 * under the application's start folder. Every test makes its own patient, so the tests do not
 * share records.
 */
using System;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using RalreNia;
using Xunit;

namespace PridaLix.Tests
{
    /// <summary>
    /// SIST jobs that read the patient, prescription or certificate from the doctor's database
    /// (RalreNia, SQL Server stand-in) and send them to the SIST stand-in.
    /// </summary>
    [Collection("sist")]
    public class SistDbTests : IClassFixture<DbFixture>
    {
        private const string Medico = SistTests.Medico;
        private const string Regione = "160";
        private readonly DbFixture db;

        public SistDbTests(DbFixture fixture)
        {
            db = fixture;
            // Global state: every later RalreNia call reads from this catalog and server.
            database.initialize(db.CodiceMedico, db.Server);
            SistTests.Pennetta();
            Directory.CreateDirectory(Path.Combine(Application.StartupPath, "coda_invio"));
            Directory.CreateDirectory(Path.Combine(Application.StartupPath, "cda_inviati"));
        }

        /// <summary>A patient of this run, resident in a town of this run.</summary>
        private string Paziente(string prefisso)
        {
            string cf = SistTests.NuovoCf(prefisso);
            // The town code is 8 followed by the CF's last five characters, so each patient gets a
            // town row of its own.
            string istat = "8" + cf.Substring(cf.Length - 5);
            db.Exec("datibase", "INSERT INTO [codice fiscale] (CodiceIstat, Comune, Codicec, CAP) VALUES (@p0, @p1, 'Z998', '00100')", istat, "PAESE" + istat);
            Assert.True(pazienti.inserisci(cf, Regione, "101", "001", "VERDI", "LUIGI", "VIA ROMA 1", "M", istat, db.CodiceMedico,
                new DateTime(2020, 5, 1), new DateTime(1990, 3, 3), istat, "001", ""));
            // Marks the patient as SSN after insertion.
            db.Exec("DB" + db.CodiceMedico, "UPDATE [Anagrafica Pazienti] SET TipoAssistito = 'SSN' WHERE Codice = @p0", cf);
            return cf;
        }

        /// <summary>A drug prescription as the program saves it, with its recipe header.</summary>
        private void Ricetta(string cf, int ricetta, string esenzione)
        {
            Assert.True(new Prescrizioni().Salva(new dati_Prescrizioni
            {
                uid = Guid.NewGuid(), pr = 1, codice = cf, data = DateTime.Now, tipopresc = "F", codpresc = "012345678",
                descrizione = "TACHIPIRINA 500MG", quantità = 1, medpresc = db.CodiceMedico, ricetta = ricetta, diagnosi = "FEBBRE",
                esenzione = esenzione, dataaccoglienza = DateTime.Now
            }));
            // The recipe header for the same number, not yet printed.
            db.Exec("DB" + db.CodiceMedico, "INSERT INTO Ricette (Codice, Prog, FlagStampa) VALUES (@p0, @p1, 0)", cf, ricetta);
        }

        [Fact]
        public void Prescrizione_VerificaCodaInvioEAnnullamento()
        {
            string cf = Paziente("BNCLCU");
            Ricetta(cf, 7, "");
            SIST sist = new SIST();

            // An empty string means success; the check response then holds the new prescription's
            // 15-character IUP.
            Assert.Equal("", sist.callPrescrizione(cf, "7", Regione, Medico, "MARCO", "DOTTORI", "101", db.CodiceMedico, db.Server, false, false, true, false, false));
            string nre = SIST.last_check_response.IUP;
            Assert.Equal(15, nre.Length);
            // Once the prescription is sent, no rows are returned for its recipe.
            Assert.Equal(0, prescrizioni.getPrescrizioniFromRicetta(cf, "7").Rows.Count);
            // The signed queue file is named after the doctor and the IUP; processQueue moves it
            // to cda_inviati.
            string nome = Medico + "-" + nre + "-N-S.xml.p7m";
            Assert.True(File.Exists(Path.Combine(Application.StartupPath, "coda_invio", nome)));

            sist.processQueue(true);
            Assert.True(File.Exists(Path.Combine(Application.StartupPath, "cda_inviati", nome)));

            Assert.Equal("", sist.callAnnullaPrescrizione(nre, Medico, db.CodiceMedico, db.Server, false));
            // Cancelling the same IUP a second time returns a message that starts with the anomaly
            // text.
            Assert.StartsWith("Anomalia nell'annullamento prescrizione", sist.callAnnullaPrescrizione(nre, Medico, db.CodiceMedico, db.Server, false));
            File.Delete(Path.Combine(Application.StartupPath, "cda_inviati", nome));
            File.Delete(Path.Combine(Application.StartupPath, "coda_invio", Medico + "-" + nre + ".xml"));
        }

        [Fact]
        public void ElencoAssistitiEsentiEdEsenzioniDelPaziente()
        {
            string cf = Paziente("GLLFNC");
            // The exemption row's ID is the numeric part of CodiceMedico and its new code is T
            // plus CodiceMedico, so each run adds its own row; the prescription refers to it by
            // that code.
            db.Exec("datibase", "INSERT INTO TicketTab (ID, NuovoCod, Ticket, Codice_Stampa_Farmaci, Codice_Stampa_Prestazioni) VALUES (@p0, @p1, 'REDDITO', 'E01', 'E01')",
                int.Parse(db.CodiceMedico.Substring(1)), "T" + db.CodiceMedico);
            Ricetta(cf, 8, "T" + db.CodiceMedico);
            SIST sist = new SIST();
            Assert.Equal("", sist.callPrescrizione(cf, "8", Regione, Medico, "MARCO", "DOTTORI", "101", db.CodiceMedico, db.Server, false, false, true, false, false));
            File.Delete(Path.Combine(Application.StartupPath, "coda_invio", Medico + "-" + SIST.last_check_response.IUP + "-N-S.xml.p7m"));
            File.Delete(Path.Combine(Application.StartupPath, "coda_invio", Medico + "-" + SIST.last_check_response.IUP + ".xml"));

            sist.callGetElencoAssistiti(Medico, Regione);
            var assistito = SIST.elencoAssistiti.Single(a => a.codFiscale == cf);
            Assert.Equal("VERDI", assistito.cognome);
            // The test expects today's date in this field.
            Assert.Equal(DateTime.Now.ToString("dd/MM/yyyy"), assistito.descComuneDomicilio);

            sist.callGetListaEsenti(Medico, Regione);
            Assert.Equal("E01", SIST.elencoEsenti.Single(a => a.codFiscale == cf).elencoGruppi.Single().elencoEsenzioni.Single().codice);

            sist.callGetEsenzioniPaziente(Medico, Regione, cf);
            // The per-patient call leaves elencoEsenti with this patient alone, in group E.
            Assert.Equal(cf, SIST.elencoEsenti.Single().codFiscale);
            Assert.Equal("E", SIST.elencoEsenti.Single().elencoGruppi.Single().codiceGruppo);
        }

        [Fact]
        public void CertificatoFse_RegistraConsultaEAnnulla()
        {
            string cf = Paziente("RSSGNN");
            DateTime oggi = DateTime.Today;
            // Certificate number 3, sent by telematic means, with a five-day prognosis.
            Assert.True(new CertINPS().Salva(new dati_CertINPS
            {
                uid = Guid.NewGuid(), codice = cf, progr = 3, medpresc = db.CodiceMedico, nominativomedpresc = "DOTT. DOTTORI",
                datainizio = oggi, dataprognosi = oggi.AddDays(5), datarilascio = oggi, dataaccoglienza = oggi,
                diagnosi = "INFLUENZA", icd9cm = "487.1", inizio = true, telematico = true, ruolomedico = 1, tipovisita = "A",
                protocollosac = "PRT" + db.CodiceMedico
            }));
            SIST sist = new SIST();

            Assert.Equal("", sist.callRegistraCertificatoNelFSE(cf, 3, Regione, Medico, "MARCO", "DOTTORI", "101", db.CodiceMedico, db.Server, false, false, true, false));
            dati_certificato cert = certificati.getCertificatoPaziente(cf, 3);
            // Registering writes the FSE document URI back to the certificate row.
            Assert.False(string.IsNullOrEmpty(cert.documentURI));

            // Querying from yesterday to today finds the certificate alone, with its document type
            // and the URI stored above.
            sist.callGetFSE(Medico, "MARCO", "DOTTORI", "101", cf, oggi.AddDays(-1), oggi, null);
            var info = SIST.last_fse_query.Single();
            Assert.Equal("28653-4", info.documentType);
            Assert.Equal(cert.documentURI, info.documentURI.documentID);

            var uri = new ServiceReference5.documentURI { documentID = cert.documentURI, regionalNode = cert.regionalNode };
            Assert.Equal("visibile", sist.callGetDocumentBlindStatus(Medico, "101", cf, uri, Medico).status);
            sist.callRetrieveDocumentFSE(Medico, "101", cf, uri);
            // The retrieved bytes are the certificate document, which contains its code.
            Assert.Contains("28653-4", System.Text.Encoding.UTF8.GetString(SIST.last_retrieve_document));

            Assert.Equal("", sist.callAnnullaCertificatoFSE(cf, 3, Regione, Medico, "MARCO", "DOTTORI", "101", db.CodiceMedico, db.Server, false));
            sist.callRetrieveDocumentFSE(Medico, "101", cf, uri);
            // After cancellation the same URI is returned with status Deprecated.
            Assert.Equal("Deprecated", SIST.last_retrieve_document_response.status);
        }

        [Fact]
        public void Pss_RegistraELeggeIlProfilo()
        {
            string cf = Paziente("MRNLRA");
            SIST sist = new SIST();

            Assert.Equal("", sist.callRegistraPSSNelFSE(cf, Regione, Medico, "MARCO", "DOTTORI", "101", db.CodiceMedico, db.Server, false, false, "", 1, null, null, null, 0));

            sist.callGetPSS(Medico, "MARCO", "DOTTORI", "101", cf);
            var info = SIST.last_fse_query.Single();
            Assert.Equal("60591-5", info.documentType);
            // The profile is found by its own document type, and its name starts with the profile
            // prefix.
            Assert.StartsWith("profilo_sanitario_sintetico_", info.documentName);
        }
    }
}
