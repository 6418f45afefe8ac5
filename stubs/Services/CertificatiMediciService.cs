// Stand-in for the INPS sick-leave certificate service of the Sistema TS (004 wsCertificatiINPS, CertificatiMedici,
// namespace http://cert.sanita.finanze.it/): InviaMalattia checks the certificate and issues its id, RettificaMalattia
// replaces a certificate's end date under a new id, AnnullaMalattia cancels a certificate and issues the cancellation
// id. A certificate the doctor does not have, or one already cancelled, is answered with ricevutaNonOk. The
// certificates are kept in SERVICES_DATA/sistemats-certificati.json, so they stay known across restarts.
// Requests: SOAP 1.1, one unwrapped part (invioMalattiaRequest, ...) whose members are unqualified; the worker's tax
// code and the doctor's PIN come encrypted with the key of Sanitelcf.cer. Replies: the unwrapped part in the
// XmlSerializer form of the program's proxy (the receipt lists of the base type first, then the receipt).
using System.Globalization;
using System.Text.Json;
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class CertificatiMediciService
    {
        public class Certificato
        {
            public string Id { get; set; }
            public string Medico { get; set; }
            public string CfLavoratore { get; set; }
            public string DataRilascio { get; set; }
            public string DataInizio { get; set; }
            public string DataFine { get; set; }
            public string Visita { get; set; }
            public string TipoCertificato { get; set; }
            public string CodiceDiagnosi { get; set; }
            public string NoteDiagnosi { get; set; }
            public DateTime Ricezione { get; set; }
            /// <summary>Id of the certificate that replaced this one by a rectification.</summary>
            public string RettificatoDa { get; set; }
            public string IdAnnullamento { get; set; }
            public DateTime? Annullamento { get; set; }
        }

        private static readonly object Lock = new object();
        private static readonly string File_ = Path.Combine(SistemaTsState.Data, "sistemats-certificati.json");
        private static List<Certificato> certificati;

        /// <summary>The certificates received (read back from the file on first use).</summary>
        public static List<Certificato> Certificati
        {
            get
            {
                lock (Lock)
                {
                    if (certificati == null)
                        certificati = File.Exists(File_) ? JsonSerializer.Deserialize<List<Certificato>>(File.ReadAllText(File_)) : new List<Certificato>();
                    return certificati;
                }
            }
        }

        private static void Salva()
        {
            File.WriteAllText(File_, JsonSerializer.Serialize(certificati, new JsonSerializerOptions { WriteIndented = true }));
        }

        /// <summary>Next id: nine digits, one more than the highest issued (certificates and cancellations share the sequence).</summary>
        private static string NuovoId()
        {
            long max = 200000000;
            foreach (var c in certificati)
            {
                if (long.TryParse(c.Id, out long n)) max = Math.Max(max, n);
                if (long.TryParse(c.IdAnnullamento, out long a)) max = Math.Max(max, a);
            }
            return (max + 1).ToString(CultureInfo.InvariantCulture);
        }

        public static void MapCertificatiMedici(this IEndpointRouteBuilder app)
        {
            var state = new SistemaTsState();
            app.MapPost("/sistemats/CertificatiMedici", async (HttpRequest http) =>
            {
                var utente = state.Autentica(http);
                if (utente == null)
                {
                    http.HttpContext.Response.Headers.WWWAuthenticate = "Basic realm=\"SistemaTS\"";
                    return SoapTs.NonAutorizzato();
                }
                Soap.Request r;
                try
                {
                    r = await Soap.Read(http);
                }
                catch (Exception e)
                {
                    return Soap.Fault("Messaggio SOAP non valido: " + e.Message);
                }
                if (r.Operation == null) return Soap.Fault("Body SOAP vuoto");
                lock (Lock)
                {
                    _ = Certificati;
                    switch (r.Name)
                    {
                        case "invioMalattiaRequest": return Invia(r.Operation, utente, state);
                        case "rettificaMalattiaRequest": return Rettifica(r.Operation, utente, state);
                        case "annullamentoMalattiaRequest": return Annulla(r.Operation, utente, state);
                        default: return Soap.Fault("Operazione non supportata: " + r.Name);
                    }
                }
            });
        }

        private static XElement Figlio(XElement e, string name)
        {
            return e?.Elements().FirstOrDefault(c => c.Name.LocalName == name);
        }

        private static bool Data(string s, out DateTime d)
        {
            return DateTime.TryParseExact(s ?? "", "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, out d);
        }

        /// <summary>Checks the doctor (PIN, region, ASL) and the worker's tax code; returns the tax code in clear.</summary>
        private static string Soggetti(XElement req, SistemaTsState.Utente u, SistemaTsState state, List<(string, string, string)> errori)
        {
            var medico = Figlio(req, "medico");
            string pin = state.Decrypt(Soap.Child(medico, "pincode"));
            if (pin == null || !u.Pincode.Contains(pin))
                errori.Add(("E", "medico", "Pincode del medico non valido"));
            if (string.IsNullOrEmpty(Soap.Child(medico, "codiceRegione")) || string.IsNullOrEmpty(Soap.Child(medico, "codiceAsl")))
                errori.Add(("E", "medico", "Codice regione o ASL del medico mancante"));
            string cf = state.Decrypt(Soap.Child(Figlio(req, "lavoratore"), "codiceFiscale"));
            if (!Soap.IsCodiceFiscale(cf))
                errori.Add(("E", "lavoratore", "Codice fiscale del lavoratore non valido"));
            return cf;
        }

        /// <summary>The doctor's certificate with that id, checked against the worker; null with the error added when not usable.</summary>
        private static Certificato Trova(string id, string cf, SistemaTsState.Utente u, List<(string, string, string)> errori)
        {
            var c = certificati.FirstOrDefault(x => x.Id == id && x.Medico == u.CodIdentificativo);
            if (c == null)
                errori.Add(("E", "certificato", "Certificato inesistente: " + id));
            else if (cf != null && c.CfLavoratore != cf)
                errori.Add(("E", "lavoratore", "Il certificato non appartiene al lavoratore indicato"));
            else if (c.Annullamento != null)
                errori.Add(("E", "certificato", "Certificato gia' annullato"));
            else if (c.RettificatoDa != null)
                errori.Add(("E", "certificato", "Certificato gia' rettificato dal certificato " + c.RettificatoDa));
            else
                return c;
            return null;
        }

        private static IResult Invia(XElement req, SistemaTsState.Utente u, SistemaTsState state)
        {
            var errori = new List<(string, string, string)>();
            string cf = Soggetti(req, u, state, errori);
            var residenza = Figlio(req, "residenza");
            if (string.IsNullOrWhiteSpace(Soap.Child(residenza, "via")))
                errori.Add(("E", "residenza", "Indirizzo di residenza mancante"));
            string cap = Soap.Child(residenza, "cap");
            if (cap == null || cap.Length != 5 || !cap.All(char.IsDigit))
                errori.Add(("E", "residenza", "CAP di residenza non valido"));
            string catastale = Soap.Child(residenza, "codiceCatastale");
            if (catastale == null || catastale.Length != 4)
                errori.Add(("E", "residenza", "Codice catastale del comune di residenza non valido"));

            var malattia = Figlio(req, "malattia");
            string rilascio = Soap.Child(malattia, "dataRilascio"), inizio = Soap.Child(malattia, "dataInizio"), fine = Soap.Child(malattia, "dataFine");
            if (!Data(rilascio, out _)) errori.Add(("E", "malattia", "Data di rilascio non valida"));
            if (!Data(inizio, out var di)) errori.Add(("E", "malattia", "Data di inizio non valida"));
            if (!Data(fine, out var df)) errori.Add(("E", "malattia", "Data di fine prognosi non valida"));
            else if (df < di) errori.Add(("E", "malattia", "La data di fine prognosi precede la data di inizio"));
            string visita = Soap.Child(malattia, "visita"), tipo = Soap.Child(malattia, "tipoCertificato");
            if (visita != "A" && visita != "D" && visita != "P") errori.Add(("E", "malattia", "Tipo di visita non valido"));
            if (tipo != "I" && tipo != "C" && tipo != "R") errori.Add(("E", "malattia", "Tipo di certificato non valido"));
            var diagnosi = Figlio(malattia, "diagnosi");
            string codice = Soap.Child(diagnosi, "codiceDiagnosi"), note = Soap.Child(diagnosi, "noteDiagnosi");
            if (string.IsNullOrWhiteSpace(codice) && string.IsNullOrWhiteSpace(note))
                errori.Add(("E", "diagnosi", "Diagnosi mancante: indicare il codice o la descrizione"));
            if (errori.Count > 0) return Risposta("invioMalattiaResponse", errori, null);

            var c = new Certificato
            {
                Id = NuovoId(), Medico = u.CodIdentificativo, CfLavoratore = cf, DataRilascio = rilascio, DataInizio = inizio, DataFine = fine,
                Visita = visita, TipoCertificato = tipo, CodiceDiagnosi = codice, NoteDiagnosi = note, Ricezione = DateTime.Now
            };
            certificati.Add(c);
            Salva();
            return Risposta("invioMalattiaResponse", errori, new XElement("ricevutaOkInvioMalattia",
                new XElement("dataRicezione", Ora(c.Ricezione)), new XElement("idCertificato", c.Id)));
        }

        private static IResult Rettifica(XElement req, SistemaTsState.Utente u, SistemaTsState state)
        {
            var errori = new List<(string, string, string)>();
            string cf = Soggetti(req, u, state, errori);
            if (errori.Count > 0) return Risposta("rettificaMalattiaResponse", errori, null);
            var vecchio = Trova(Soap.Child(req, "idCertificato"), cf, u, errori);
            string fine = Soap.Child(req, "dataFine");
            if (vecchio != null)
            {
                if (!Data(fine, out var df)) errori.Add(("E", "malattia", "Data di fine prognosi non valida"));
                else if (Data(vecchio.DataInizio, out var di) && df < di) errori.Add(("E", "malattia", "La data di fine prognosi precede la data di inizio"));
            }
            if (errori.Count > 0) return Risposta("rettificaMalattiaResponse", errori, null);

            var nuovo = new Certificato
            {
                Id = NuovoId(), Medico = vecchio.Medico, CfLavoratore = vecchio.CfLavoratore, DataRilascio = vecchio.DataRilascio, DataInizio = vecchio.DataInizio,
                DataFine = fine, Visita = vecchio.Visita, TipoCertificato = vecchio.TipoCertificato, CodiceDiagnosi = vecchio.CodiceDiagnosi,
                NoteDiagnosi = vecchio.NoteDiagnosi, Ricezione = DateTime.Now
            };
            vecchio.RettificatoDa = nuovo.Id;
            certificati.Add(nuovo);
            Salva();
            return Risposta("rettificaMalattiaResponse", errori, new XElement("ricevutaOkRettificaMalattia",
                new XElement("dataRicezione", Ora(nuovo.Ricezione)), new XElement("idCertificato", nuovo.Id)));
        }

        private static IResult Annulla(XElement req, SistemaTsState.Utente u, SistemaTsState state)
        {
            var errori = new List<(string, string, string)>();
            string cf = Soggetti(req, u, state, errori);
            if (errori.Count > 0) return Risposta("annullamentoMalattiaResponse", errori, null);
            var c = Trova(Soap.Child(req, "idCertificato"), cf, u, errori);
            if (errori.Count > 0) return Risposta("annullamentoMalattiaResponse", errori, null);

            c.Annullamento = DateTime.Now;
            c.IdAnnullamento = NuovoId();
            Salva();
            return Risposta("annullamentoMalattiaResponse", errori, new XElement("ricevutaOkAnnullamentoMalattia",
                new XElement("dataRicezione", Ora(c.Annullamento.Value)), new XElement("idAnnullamento", c.IdAnnullamento)));
        }

        private static string Ora(DateTime d)
        {
            return d.ToString("yyyy-MM-dd'T'HH:mm:ss", CultureInfo.InvariantCulture);
        }

        /// <summary>The reply part: the errors (ricevutaNonOk) or the receipt.</summary>
        private static IResult Risposta(string parte, List<(string Tipo, string Sezione, string Descrizione)> errori, XElement ricevuta)
        {
            var body = new XElement(parte,
                errori.Count == 0 ? null : new XElement("ricevutaNonOk", errori.Select(e => new XElement("errore",
                    new XElement("tipoErrore", e.Tipo), new XElement("sezioneErrata", e.Sezione), new XElement("descrizione", e.Descrizione)))),
                ricevuta);
            var env = new XElement(Soap.Env + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap.Env), new XElement(Soap.Env + "Body", body));
            return Results.Text(env.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8");
        }
    }
}
