/*
 * Builds prescription and INPS certificate documents with CdaHelper from one fixed patient and one
 * prescription line, saves each through ClinicalDocument.Save to a temporary file, and reloads it
 * as an XDocument. The assertions read the saved XML in the HL7 v3 namespace: document id and
 * code, drug and quantity, which sections exist, where the priority code is written, and which
 * participants appear for each patient type. The prescription type (1, 2 or 3) and the patient
 * type are the inputs that change the document's shape.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Xunit;

namespace PridaLix.Tests
{
    /// <summary>
    /// CdaHelper's documents, written by ClinicalDocument.Save and read back as CDA R2 XML.
    /// </summary>
    public class CdaHelperTests
    {
        /// <summary>
        /// Every CDA element is in this namespace; a query without it matches nothing.
        /// </summary>
        private static readonly XNamespace V3 = "urn:hl7-org:v3";

        /// <summary>
        /// Internal so other test classes can reuse it; the foreign-patient fields are always
        /// filled, so any patient type has the data it may need.
        /// </summary>
        internal static dati_paziente Paziente(string tipo_assistito)
        {
            dati_paziente p = new dati_paziente();
            p.cf = "RSSMRA80A01H501U";
            p.cognome = "Rossi";
            p.nome = "Mario";
            p.sesso = "M";
            p.data_nascita = new DateTime(1980, 1, 1);
            p.indirizzo = "Via Roma 1";
            p.cap = "00100";
            p.citta = "Roma";
            p.citta_istat = "058091";
            p.regione = "160";
            p.asl = "101";
            p.tipo_assistito = tipo_assistito;
            p.dati_Paziente_Estero.stato_estero = "DE";
            p.dati_Paziente_Estero.numero_identificazione_personale = "123";
            p.dati_Paziente_Estero.numero_identificazione_tessera = "80276001230000000001";
            p.dati_Paziente_Estero.codice_istituzione_competente = "AOK";
            p.dati_Paziente_Estero.societa_navigazione = "Navi SpA";
            p.dati_Paziente_Estero.data_scadenza_tessera = new DateTime(2030, 1, 1);
            return p;
        }

        private static List<prescrizione_generica> Voci(string codice, string descrizione, short quantita)
        {
            // A single line whose catalog code repeats its code.
            return new List<prescrizione_generica> { new prescrizione_generica { codice = codice, descrizione = descrizione, quantita = quantita, codice_catalogo = codice } };
        }

        private static XDocument Salva(HL7SDK.Cda.ClinicalDocument doc)
        {
            // A new GUID per call gives every save its own file in the temp folder.
            string file = Path.Combine(Path.GetTempPath(), "cda-" + Guid.NewGuid().ToString("N") + ".xml");
            try
            {
                doc.Save(file);
                return XDocument.Load(file);
            }
            finally
            {
                // The file is deleted even when the saved XML cannot be loaded.
                File.Delete(file);
            }
        }

        private static XDocument Ricetta(string tipologia, string tipo_assistito, string esenzione, string priorita)
        {
            // Type "1" gets a drug line with quantity 2; any other type gets one visit line with
            // quantity 1.
            List<prescrizione_generica> voci = tipologia == "1" ? Voci("012345678", "TACHIPIRINA 500MG", 2) : Voci("89.7", "VISITA GENERALE", 1);
            // The first argument becomes the document id's extension, as the first test checks;
            // the patient type and the exemption come from the caller.
            return Salva(CdaHelper.generaCda("160A12345678901", "AUTH1", new DateTime(2026, 3, 10, 9, 30, 0), Paziente(tipo_assistito), "MEF",
                "febbre", "780.6", esenzione, "Esenzione per reddito", voci, "DCTMRC70A01H501X", "123456", "Marco", "Dottori", "101", "", null, false, tipologia, priorita));
        }

        private static List<string> Sezioni(XDocument x)
        {
            // Gives null for a section without an ID attribute.
            return x.Descendants(V3 + "section").Select(s => (string)s.Attribute("ID")).ToList();
        }

        [Fact]
        public void RicettaFarmaci_SaveScriveIlCdaConIupEFarmaco()
        {
            XDocument x = Ricetta("1", "SSN", "", null);

            Assert.Equal("ClinicalDocument", x.Root.Name.LocalName);
            Assert.Equal(V3.NamespaceName, x.Root.Name.NamespaceName);
            XElement id = x.Root.Element(V3 + "id");
            Assert.Equal("160A12345678901", (string)id.Attribute("extension"));
            Assert.Equal("57833-6", (string)x.Root.Element(V3 + "code").Attribute("code"));
            // The encounter under componentOf carries AMB as its first code for a drug
            // prescription.
            Assert.Equal("AMB", (string)x.Root.Element(V3 + "componentOf").Descendants(V3 + "code").First().Attribute("code"));
            XElement drug = x.Descendants(V3 + "manufacturedLabeledDrug").Single();
            Assert.Equal("012345678", (string)drug.Element(V3 + "code").Attribute("code"));
            // Single() also proves the document holds exactly one quantity, that of the single
            // drug line.
            Assert.Equal("2", (string)x.Descendants(V3 + "quantity").Single().Attribute("value"));
            Assert.Equal("Mario", (string)x.Descendants(V3 + "patient").Single().Descendants(V3 + "given").Single());
        }

        [Fact]
        public void Esenzione_AggiungeLaSezioneSoloSeIndicata()
        {
            XDocument con = Ricetta("1", "SSN", "E01", null);
            XDocument senza = Ricetta("1", "SSN", "", null);

            Assert.Contains("ESENZIONI", Sezioni(con));
            // The exemption code passed in is the last code inside the ESENZIONI section.
            Assert.Equal("E01", (string)con.Descendants(V3 + "section").First(s => (string)s.Attribute("ID") == "ESENZIONI").Descendants(V3 + "code").Last().Attribute("code"));
            Assert.DoesNotContain("ESENZIONI", Sezioni(senza));
        }

        [Fact]
        public void Priorita_SezioneSoloPerLaSpecialistica()
        {
            // Both documents get priority B, but only type "3" writes a PRIORITA section and a
            // priorityCode.
            XDocument specialistica = Ricetta("3", "SSN", "", "B");
            XDocument farmaci = Ricetta("1", "SSN", "", "B");

            Assert.Contains("PRIORITA", Sezioni(specialistica));
            Assert.Equal("B", (string)specialistica.Descendants(V3 + "priorityCode").Single().Attribute("code"));
            Assert.DoesNotContain("PRIORITA", Sezioni(farmaci));
            Assert.Empty(farmaci.Descendants(V3 + "priorityCode"));
        }

        [Fact]
        public void Ricovero_SenzaComponentOfEPrioritaSullAtto()
        {
            // For type "2" the document has no componentOf and a RICOVERO section, and its
            // priority U goes on an act instead of in a PRIORITA section.
            XDocument x = Ricetta("2", "SSN", "", "U");

            Assert.Null(x.Root.Element(V3 + "componentOf"));
            Assert.Contains("RICOVERO", Sezioni(x));
            Assert.DoesNotContain("PRIORITA", Sezioni(x));
            Assert.Equal("U", (string)x.Descendants(V3 + "act").Single(a => a.Element(V3 + "priorityCode") != null).Element(V3 + "priorityCode").Attribute("code"));
        }

        [Theory]
        [InlineData("SSN", "1", "GUAR")]
        [InlineData("EE", "1", "GUAR")]
        [InlineData("NA", "1", "GUAR,CON")]
        [InlineData("NA", "2", "GUAR")]
        public void Partecipanti_SecondoIlTipoAssistito(string tipo_assistito, string tipologia, string attesi)
        {
            XDocument x = Ricetta(tipologia, tipo_assistito, "", null);

            // The classCode of each top-level participant, in document order.
            List<string> classi = x.Root.Elements(V3 + "participant").Select(p => (string)p.Element(V3 + "associatedEntity").Attribute("classCode")).ToList();
            Assert.Equal(attesi.Split(','), classi);
            bool team = x.Root.Elements(V3 + "participant").Any(p => p.Element(V3 + "functionCode") != null);
            // A participant with a functionCode appears only for patient type EE; for NA, type "1"
            // adds CON after GUAR while type "2" keeps only GUAR.
            Assert.Equal(tipo_assistito == "EE", team);
        }

        [Fact]
        public void CertificatoInps_CodiceLoincEIdLettoDalDocumento()
        {
            // The certificate gets its protocol, start and end dates and diagnosis; the document
            // id is generated, not passed in.
            HL7SDK.Cda.ClinicalDocument doc = CdaHelper.generaCdaCertificatoINPS("PROT123", new DateTime(2026, 3, 10), new DateTime(2026, 3, 13), false, Paziente("SSN"),
                "", "influenza", "487.1", "", "DCTMRC70A01H501X", "123456", "Marco", "Dottori", "101", false);
            XDocument x = Salva(doc);

            Assert.Equal("28653-4", (string)x.Root.Element(V3 + "code").Attribute("code"));
            XElement id = x.Root.Element(V3 + "id");
            // The expected id is read from the document object itself, since it is made when the
            // document is generated.
            Assert.Equal(doc.Id.Root, (string)id.Attribute("root"));
            Assert.Equal(doc.Id.Extension, (string)id.Attribute("extension"));
        }
    }
}
