// Stand-in for the Sistema TS (MEF) registers behind the patient-list, exemption, 730 expense and serological-test
// services 004 calls (ElencoAssistiti, ListaEsentiReddito, DocumentoSpesa730p, ElencoPersonaleIstruzione,
// InserimentoTestSierologico, ElencoTestSierologici, CancellazioneTestSierologico): what they share.
// The registers the ASL and the ministry keep are text files in SERVICES_DATA (else beside the stand-in), one record a
// line, fields separated by ';', dates dd/MM/yyyy:
//   sistemats-assistiti.txt            doctor's tax code;patient's tax code;surname;name;patient's ASL;assigned from;assigned until (empty: open)
//   sistemats-esenti.txt               doctor's tax code;patient's tax code;surname;name;exemption code;valid from;valid until (empty: open)
//   sistemats-personale-istruzione.txt doctor's tax code;tax code;surname;name;last update
// The doctor's tax code is the Sistema TS identification code the program logs in with. What the program sends
// (730 expense documents, serological tests) and the downloads of the exemption list are kept here, in memory.
using System.Globalization;
using System.Text;
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class AssistitiTsState
    {
        public static readonly CultureInfo It = CultureInfo.InvariantCulture;
        /// <summary>Downloads of the exemption list a user may make in a calendar month (SISTEMATS_LIMITE_ESENTI, else 100).</summary>
        public static readonly int LimiteScarichiEsenti = int.TryParse(Environment.GetEnvironmentVariable("SISTEMATS_LIMITE_ESENTI"), out int l) ? l : 100;

        private static SistemaTsState ts;
        private static readonly object Lock = new object();

        public static SistemaTsState Ts
        {
            get
            {
                lock (Lock) return ts ??= new SistemaTsState();
            }
        }

        /// <summary>A register's records (fields trimmed) whose first field is the doctor's tax code; null when the register does not exist.</summary>
        public static List<string[]> Registro(string nome, string cfMedico)
        {
            string file = Path.Combine(SistemaTsState.Data, nome);
            if (!File.Exists(file)) return null;
            return File.ReadAllLines(file, Encoding.UTF8)
                .Select(r => r.Split(';').Select(c => c.Trim()).ToArray())
                .Where(c => c.Length > 1 && string.Equals(c[0], cfMedico, StringComparison.OrdinalIgnoreCase))
                .ToList();
        }

        public static string Campo(string[] c, int i)
        {
            return i < c.Length ? c[i] : "";
        }

        /// <summary>A register date (dd/MM/yyyy) in another format; an empty date stands for 31/12/9999.</summary>
        public static string Data(string s, string formato)
        {
            if (string.IsNullOrEmpty(s)) return new DateTime(9999, 12, 31).ToString(formato, It);
            return SistemaTsState.TryData(s, out var d) ? d.ToString(formato, It) : s;
        }

        /// <summary>Whether an encrypted PIN is the user's.</summary>
        public static bool PinValido(SistemaTsState.Utente u, string cifrato)
        {
            string pin = Ts.Decrypt(cifrato);
            return pin != null && u.Pincode.Contains(pin);
        }

        // Downloads of the exemption list: user -> (month, count).
        private static readonly Dictionary<string, (string Mese, int Numero)> scarichi = new Dictionary<string, (string, int)>(StringComparer.OrdinalIgnoreCase);

        /// <summary>Counts a download of the exemption list; false when the user has already made the month's allowed downloads.</summary>
        public static bool Scarico(string utente)
        {
            string mese = DateTime.Today.ToString("yyyy-MM", It);
            lock (scarichi)
            {
                if (!scarichi.TryGetValue(utente, out var s) || s.Mese != mese) s = (mese, 0);
                if (s.Numero >= LimiteScarichiEsenti) return false;
                scarichi[utente] = (mese, s.Numero + 1);
                return true;
            }
        }

        private static long progressivo = DateTime.Now.Ticks % 1000000;

        /// <summary>A new protocol number: the date and a progressive number.</summary>
        public static string Protocollo()
        {
            return DateTime.Now.ToString("yyMMdd", It) + Interlocked.Increment(ref progressivo).ToString("D12", It);
        }

        public class TestSierologico
        {
            public string CfMedico, CfAssistito, Cognome, Nome, DataTest, Protocollo, Timestamp;
        }

        /// <summary>Serological tests received and not cancelled.</summary>
        public static readonly List<TestSierologico> Test = new List<TestSierologico>();

        public class DocumentoSpesa
        {
            public string CfProprietario, CfCittadino, PIva, DataEmissione, NumDocumento, Dispositivo, Protocollo;
            public decimal Importo;
        }

        /// <summary>730 expense documents received.</summary>
        public static readonly List<DocumentoSpesa> Documenti = new List<DocumentoSpesa>();

        /// <summary>The reply of an operation whose message is not wrapped: the part itself is the body's element.</summary>
        public static IResult Risposta(XElement parte)
        {
            var env = new XElement(Soap.Env + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap.Env), new XElement(Soap.Env + "Body", parte));
            return Results.Text(env.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8");
        }

        /// <summary>The first descendant with the given local name (the program's parts come with or without namespace).</summary>
        public static XElement Trova(XElement e, string nome)
        {
            return e?.Descendants().FirstOrDefault(d => d.Name.LocalName == nome);
        }

        public static string Testo(XElement e, string nome)
        {
            return Soap.Text(Trova(e, nome));
        }

        /// <summary>The receipt of a serological-test service: transaction protocol, time, outcome ("00" done) and what follows.</summary>
        public static XElement Ricevuta(string nome, XNamespace ns, string esito, string descrizione, params object[] altro)
        {
            return new XElement(nome,
                new XElement(ns + "protocolloTransazione", Protocollo()),
                new XElement(ns + "timestamp", DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss", It)),
                new XElement(ns + "esito", esito),
                new XElement(ns + "descrizioneEsito", descrizione),
                altro);
        }

        /// <summary>The checks the serological-test services share: the requesting user, the holder doctor, the PIN.
        /// Null when they pass, else the outcome code and its description.</summary>
        public static (string Esito, string Descrizione)? ControllaRichiesta(XElement richiesta, SistemaTsState.Utente u)
        {
            if (!string.Equals(Testo(richiesta, "idUtenteRichiedente"), u.CodIdentificativo, StringComparison.OrdinalIgnoreCase))
                return ("01", "Utente richiedente non corrispondente alle credenziali");
            if (!PinValido(u, Testo(richiesta, "pinCodeUtente")))
                return ("02", "Pincode non valido");
            if (!Soap.IsCodiceFiscale(Testo(richiesta, "cfMedicoTitolare")))
                return ("03", "Codice fiscale del medico titolare non valido");
            return null;
        }

        /// <summary>A test date as the program sends it (yyyy/MM/dd).</summary>
        public static bool DataTest(string s, out DateTime d)
        {
            return DateTime.TryParseExact((s ?? "").Trim(), new[] { "yyyy/MM/dd", "yyyy-MM-dd" }, It, DateTimeStyles.None, out d);
        }

        /// <summary>Maps a Sistema TS SOAP service: Basic authentication against the practice's accounts, then the handler
        /// (under one lock, the state being shared); each service checks its own PIN field.</summary>
        public static void MapTs(IEndpointRouteBuilder app, string path, Func<Soap.Request, SistemaTsState.Utente, IResult> handler)
        {
            app.MapPost(path, async (HttpRequest http) =>
            {
                var utente = Ts.Autentica(http);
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
                    return handler(r, utente);
                }
            });
        }
    }
}
