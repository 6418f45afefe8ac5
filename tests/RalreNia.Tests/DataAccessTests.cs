/*
 * Exercises the data-access classes against the doctor catalog DbFixture creates for the run:
 * patient registry and lookups, per-patient lists, prescriptions, INPS certificates and
 * exemptions. Instance classes (apazienti, Prescrizioni, CertINPS, Ticket and others) and static
 * helpers (pazienti, prescrizioni, certificati, esenzioni) work on the same tables, so a row
 * written by one is checked through the other. Rows that no DAL call writes are inserted with
 * db.Exec, either in "DB" + CodiceMedico or in the shared datibase. The catalog lives for the
 * whole collection, so each test uses its own patient codes.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Linq;
using Xunit;

namespace RalreNia.Tests
{
    // The data-access jobs through the SQL Server stand-in: save, read back, list with the code's
    // filters, delete; a missing row gives null or an empty list.
    [Collection("db")]
    public class DataAccessTests
    {
        /// <summary>
        /// The one DbFixture xUnit shares among the classes of the "db" collection; it supplies the
        /// catalog code and the Exec helper.
        /// </summary>
        readonly DbFixture db;
        public DataAccessTests(DbFixture fixture) { db = fixture; }

        [Fact]
        public void PatientRegistry_ReadListDelete()
        {
            // apazienti's Salva names TIME_SINC, which [Anagrafica Pazienti] lacks (004 inserts into it by position):
            // the test writes its rows itself.
            foreach (string[] riga in new[] { new[] { "RSSMRA80A01H501U", "ROSSI" }, new[] { "BNCGPP75B02F205X", "BIANCHI" } })
                db.Exec("DB" + db.CodiceMedico, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, CF, Cognome, Nome, Datanascita, CodiceOLD) VALUES (@p0, 'ASS', @p0, @p1, 'MARIO', @p2, 7)",
                    riga[0], riga[1], new DateTime(1980, 1, 1));
            apazienti anagrafica = new apazienti();

            // The lookup key is the code together with the Tipologia, here the 'ASS' written by
            // the insert.
            dati_pazienti letto = anagrafica.getItem("RSSMRA80A01H501U", "ASS");
            Assert.Equal("ROSSI", letto.cognome);
            Assert.Equal(new DateTime(1980, 1, 1), letto.datanascita);
            // The CodiceOLD inserted as 7 reads back through the int field codiceold.
            Assert.Equal(7, letto.codiceold);

            // getList matches part of the code; "-1" lists everyone.
            Assert.Equal(new[] { "RSSMRA80A01H501U" }, anagrafica.getList("MRA80").Select(p => p.codice).ToArray());
            // Contains is used rather than an exact list because other tests in the collection add
            // patients to the same table, and their order is not fixed.
            string[] tutti = anagrafica.getList("-1").Select(p => p.codice).ToArray();
            Assert.Contains("RSSMRA80A01H501U", tutti);
            Assert.Contains("BNCGPP75B02F205X", tutti);

            // elimina returns true after the delete; from then on neither lookup by that code
            // finds anything.
            Assert.True(anagrafica.elimina("RSSMRA80A01H501U", "ASS"));
            Assert.Null(anagrafica.getItem("RSSMRA80A01H501U", "ASS"));
            Assert.Empty(anagrafica.getList("RSSMRA80A01H501U"));
            // The second patient exists only with type 'ASS', so asking for 'CAN' gives null: the
            // type is part of the key.
            Assert.Null(anagrafica.getItem("BNCGPP75B02F205X", "CAN"));
        }

        [Fact]
        public void PatientLookup_InsertReadDomicileAndEndOfCare()
        {
            // The residence town comes from datibase's town table; a town of this run only.
            string istat = "9" + db.CodiceMedico.Substring(1);
            string comune = "PAESE" + istat;
            // The town row goes into the shared datibase, which outlives the run, so the finally
            // below deletes it.
            db.Exec("datibase", "INSERT INTO [codice fiscale] (CodiceIstat, Comune, Codicec, CAP) VALUES (@p0, @p1, 'Z999', '00100')", istat, comune);
            try
            {
                const string cf = "VRDLGU90C03L219Y";
                // istat appears twice among the arguments, which is why both citta and
                // citta_nascita resolve to the test town.
                Assert.True(pazienti.inserisci(cf, "080", "101", "001", "VERDI", "LUIGI", "VIA ROMA 1", "M", istat, db.CodiceMedico,
                    new DateTime(2020, 5, 1), new DateTime(1990, 3, 3), istat, "001", ""));

                dati_paziente p = pazienti.GetDatiPaziente(cf);
                Assert.Equal(cf, p.cf);
                Assert.Equal("VERDI", p.cognome);
                Assert.Equal(comune, p.citta);
                Assert.Equal(comune, p.citta_nascita);
                Assert.Equal("00100", p.cap);
                Assert.Equal(new DateTime(1990, 3, 3), p.data_nascita);
                Assert.Equal(pazienti.Eta(new DateTime(1990, 3, 3)), pazienti.getPaziente(cf)["Eta"].ToString());
                // The age comes from the birth date, not from the Età stored at insertion.
                db.Exec("DB" + db.CodiceMedico, "UPDATE [Anagrafica Pazienti] SET [Età] = 20 WHERE Codice = @p0", cf);
                Assert.Equal(pazienti.Eta(new DateTime(1990, 3, 3)), pazienti.getPaziente(cf)["Eta"].ToString());

                // hasDomicilio is still false after inserisci even though an address was given;
                // only impostaDomicilio makes it true.
                Assert.False(pazienti.hasDomicilio(cf));
                pazienti.impostaDomicilio(cf, "VIA MARE 2", istat, db.CodiceMedico);
                Assert.True(pazienti.hasDomicilio(cf));

                // getElencoPazienti returns every patient in the catalog; Single picks this one
                // and fails if the code appears twice.
                DataRow elenco = pazienti.getElencoPazienti().Rows.Cast<DataRow>().Single(r => r["codice"].ToString() == cf);
                // The list gives dates as dd/MM/yyyy strings in its F columns, and a patient still
                // in care has DBNull as end date.
                Assert.Equal("01/05/2020", elenco["datainizioF"]);
                Assert.Equal(DBNull.Value, elenco["datafineF"]);

                // setPazienteAsCessato fills the end date, which the next read of the list shows
                // formatted.
                Assert.True(pazienti.setPazienteAsCessato(cf, new DateTime(2024, 12, 31)));
                elenco = pazienti.getElencoPazienti().Rows.Cast<DataRow>().Single(r => r["codice"].ToString() == cf);
                Assert.Equal("31/12/2024", elenco["datafineF"]);

                // An unknown code gives an empty record and no row.
                Assert.Null(pazienti.GetDatiPaziente("XXXXXX00X00X000X").cf);
                Assert.Null(pazienti.getPaziente(""));
            }
            finally
            {
                db.Exec("datibase", "DELETE FROM [codice fiscale] WHERE CodiceIstat = @p0", istat);
            }
        }

        [Fact]
        public void PatientRecords_ListOnlyThatPatient()
        {
            // Two patients whose practice codes are 1234 and 12345: each list holds one patient's rows.
            Guid bilancio = Guid.NewGuid();
            // The two codes differ only by a trailing digit, so a prefix match on '1234' would
            // also return the '12345' row. A one-element result shows the match is on the whole
            // code.
            db.Exec("DB" + db.CodiceMedico, "INSERT INTO PedBilancioSei (UID, Codice) VALUES (@p0, '1234')", bilancio);
            db.Exec("DB" + db.CodiceMedico, "INSERT INTO PedBilancioSei (UID, Codice) VALUES (@p0, '12345')", Guid.NewGuid());
            Assert.Equal(new[] { bilancio }, new PedBilancioSei().getList("1234").Select(b => b.uid).ToArray());

            AllergieFarm allergie = new AllergieFarm();
            // AllergieFarm writes its rows through its own Salva; its list must also keep the two
            // codes apart.
            Assert.True(allergie.Salva(new dati_AllergieFarm { codice = "1234", codicefarmaco = "012345678", avvertenze = "ORTICARIA" }));
            Assert.True(allergie.Salva(new dati_AllergieFarm { codice = "12345", codicefarmaco = "087654321", avvertenze = "ASMA" }));
            Assert.Equal(new[] { "012345678" }, allergie.getList("1234").Select(a => a.codicefarmaco).ToArray());
        }

        /// <summary>
        /// Every prescription built here gets a new UID and ricetta 7, which ties it to the Ricette
        /// header the test inserts with Prog 7.
        /// </summary>
        static dati_Prescrizioni NewPrescrizione(string cf, int pr, string tipo, string codice, DateTime data)
        {
            return new dati_Prescrizioni
            {
                uid = Guid.NewGuid(), pr = pr, codice = cf, data = data, tipopresc = tipo, codpresc = codice,
                descrizione = "PRESTAZIONE " + codice, quantità = 1, medpresc = "123456", ricetta = 7, dataaccoglienza = data
            };
        }

        [Fact]
        public void Prescriptions_SaveListSendAndCancel()
        {
            const string cf = "NRELCU85D04F839Z";
            Prescrizioni archivio = new Prescrizioni();
            // Type F is listed by getFarmaciPrescritti and type 0 by getPrestazioniPrescritte. The
            // dates are one day apart, so the newest-first order is known.
            dati_Prescrizioni farmaco = NewPrescrizione(cf, 1, "F", "012345678", new DateTime(2024, 3, 1));
            dati_Prescrizioni esame = NewPrescrizione(cf, 2, "0", "90.27.1", new DateTime(2024, 3, 2));
            Assert.True(archivio.Salva(farmaco));
            Assert.True(archivio.Salva(esame));

            Assert.Equal("012345678", archivio.getItem(farmaco.uid).codpresc);
            // Newest first; the filtered lists keep their own kinds.
            Assert.Equal(new[] { esame.uid, farmaco.uid }, archivio.getList(cf).Select(p => p.uid).ToArray());
            Assert.Equal(new[] { farmaco.uid }, archivio.getFarmaciPrescritti(cf).Select(p => p.uid).ToArray());
            Assert.Equal(new[] { esame.uid }, archivio.getPrestazioniPrescritte(cf).Select(p => p.uid).ToArray());

            // The prescription header (no DAL class writes it).
            db.Exec("DB" + db.CodiceMedico, "INSERT INTO Ricette (Codice, Prog, FlagStampa) VALUES (@p0, 7, 0)", cf);
            // Both prescriptions carry ricetta 7 and the header has FlagStampa 0, so this lookup
            // returns two rows.
            Assert.Equal(2, prescrizioni.getPrescrizioniFromRicetta(cf, "7").Rows.Count);

            const string nre = "080A01234567890";
            // The 15-character NRE is split into its first five and last ten characters (080A0 and
            // 1234567890) and the print flag is set. Once sent, the rows drop out of
            // getPrescrizioniFromRicetta, which then returns 0.
            prescrizioni.setNREandProtocolloSAC(cf, "7", nre, "PROT-1");
            Assert.Equal(0, prescrizioni.getPrescrizioniFromRicetta(cf, "7").Rows.Count);
            dati_Prescrizioni inviata = archivio.getItem(esame.uid);
            Assert.Equal("080A0", inviata.codbarreuno);
            Assert.Equal("1234567890", inviata.codbarredue);
            Assert.True(inviata.flagstampa);
            // A row read back with a NULL date saves again.
            db.Exec("DB" + db.CodiceMedico, "UPDATE Prescrizioni SET DataAccoglienza = NULL WHERE UID = @p0", esame.uid);
            Assert.True(archivio.Salva(archivio.getItem(esame.uid)));

            // Cancelling by NRE removes both rows of ricetta 7 from the patient's list, and the
            // exam can then be read back from PrescCancellate by its UID.
            prescrizioni.annullaRicetta(nre);
            Assert.Empty(archivio.getList(cf));
            Assert.Equal("90.27.1", new PrescCancellate().getItem(esame.uid).codpresc);

            Assert.Null(archivio.getItem(Guid.NewGuid()));
            // The drug row went with the cancellation, so elimina returns false; it reports
            // whether a row was deleted.
            Assert.False(archivio.elimina(farmaco.uid));
        }

        [Fact]
        public void InpsCertificates_SaveReadLinkAndDelete()
        {
            const string cf = "GLLFNC70E05A662W";
            DateTime oggi = new DateTime(2024, 6, 10);
            // certificati finds the certificate by patient code and progr 3. The prognosis date,
            // five days after the start, is checked after reading back.
            dati_CertINPS cert = new dati_CertINPS
            {
                uid = Guid.NewGuid(), codice = cf, progr = 3, medpresc = "123456", nominativomedpresc = "DOTT. TEST",
                datainizio = oggi, dataprognosi = oggi.AddDays(5), datarilascio = oggi, dataaccoglienza = oggi,
                diagnosi = "INFLUENZA", icd9cm = "487.1", inizio = true, telematico = true, ruolomedico = 1, tipovisita = "A"
            };
            CertINPS archivio = new CertINPS();
            Assert.True(archivio.Salva(cert));
            // certificati's static counter reads the same row that CertINPS.Salva wrote.
            Assert.Equal(1, certificati.getNumCertificatiPaziente(cf));
            Assert.Equal(new[] { cert.uid }, archivio.getList(cf).Select(c => c.uid).ToArray());

            // setDocumentURI returns true only while a row with this code and progr exists; after
            // the delete, the same call gives false.
            Assert.True(certificati.setDocumentURI(cf, 3, "urn:doc:1", "080"));
            dati_certificato letto = certificati.getCertificatoPaziente(cf, 3);
            Assert.Equal(cert.uid, letto.UID);
            Assert.Equal(oggi.AddDays(5), letto.data_prognosi);
            Assert.Equal("487.1", letto.diagnosi_icd9dm);
            Assert.True(letto.inizio);
            Assert.Equal("urn:doc:1", letto.documentURI);
            Assert.Equal("080", letto.regionalNode);

            Assert.True(archivio.elimina(cert.uid));
            Assert.Null(archivio.getItem(cert.uid));
            // A missing certificate gives an object whose cf is null, not a null reference.
            Assert.Null(certificati.getCertificatoPaziente(cf, 3).cf);
            Assert.False(certificati.setDocumentURI(cf, 3, "urn:doc:2", "080"));
            Assert.Equal(0, certificati.getNumCertificatiPaziente(cf));
        }

        [Fact]
        public void Exemptions_AddListRenewAndDelete()
        {
            const string cf = "FRRSRA60T41D612K";
            // An empty end date is stored as 31/12/3000, which counts the exemption as active;
            // Ticket later finds the row by that date.
            Assert.True(esenzioni.aggiungiEsenzione(cf, "048", "NEOPLASIA", "01/01/2024", "", db.CodiceMedico, "S"));
            DataTable attive = esenzioni.getEsenzioniPaziente(cf);
            Assert.Equal("31/12/3000", attive.Rows.Cast<DataRow>().Single()["Scadenza"]);

            DateTime aperta = new DateTime(3000, 12, 31);
            Ticket archivio = new Ticket();
            dati_Ticket letto = archivio.getItem(cf, aperta, "048");
            Assert.Equal("P", letto.tipo);
            Assert.Equal("NEOPLASIA", letto.patologia);

            // This exemption ended on 31/01/2020. getList counts two rows, while
            // getNumEsenzioniPaziente counts only the active one, and this row heads the expired
            // list.
            Assert.True(archivio.Salva(new dati_Ticket
            {
                codice = cf, pr = 99, patologia = "IPERTENSIONE", numero = "E01", codese = "E01",
                scadenza = new DateTime(2020, 1, 31), datainizio = new DateTime(2019, 1, 31), tipo = "A", reddito = "R"
            }));
            Assert.Equal(2, archivio.getList(cf).Count);
            Assert.Equal(1, esenzioni.getNumEsenzioniPaziente(cf));
            Assert.Equal("E01", esenzioni.getEsenzioniPazienteScadute(cf).Rows[0]["Codice"]);

            // Moves the E01 end date from 31/01/2020 to 31/01/2030, so both exemptions are active.
            // Repeating the call fails because no row still ends on 31/01/2020.
            Assert.True(esenzioni.aggiornaScadenzaEsenzione(cf, "E01", "31/01/2020", "31/01/2030", db.CodiceMedico));
            Assert.Equal(2, esenzioni.getNumEsenzioniPaziente(cf));
            Assert.False(esenzioni.aggiornaScadenzaEsenzione(cf, "E01", "31/01/2020", "31/01/2031", db.CodiceMedico));

            Assert.True(archivio.elimina(cf, aperta, "048"));
            // The delete has to use the renewed date, which shows the update changed the stored
            // date that is part of the key.
            Assert.True(archivio.elimina(cf, new DateTime(2030, 1, 31), "E01"));
            Assert.Null(archivio.getItem(cf, aperta, "048"));
            Assert.Empty(archivio.getList(cf));
            Assert.Equal(0, esenzioni.getEsenzioniPaziente(cf).Rows.Count);
        }
    }
}
