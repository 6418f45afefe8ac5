// Stand-in for the Sistema TS electronic-prescription services (ricetta dematerializzata, *.dem.sanita.finanze.it) that
// 004 calls: what invioPrescritto, annullaPrescritto, visualizzaPrescritto and interrogaNreUtilizzati share. The register
// of the NREs (numeri di ricetta elettronica) issued to the doctors, with the prescription each one carries and its
// state, kept in SERVICES_DATA/sistemats-dem.json so that what was sent can be read back, cancelled and listed after a
// restart. Requests and replies are SOAP 1.1 in the program's proxies' XmlSerializer form: one unwrapped body part (the
// Richiesta / Ricevuta element), its members in the part's namespace in declaration order, list items in the tipodati
// namespace. Accounts, PIN and the encrypted fields go through SistemaTsState (datibase.Impostazioni, Sanitelcf.cer key).
using System.Globalization;
using System.Text.Json;
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class DematerializzataState
    {
        public static readonly XNamespace TipoDati = "http://tipodati.xsd.dem.sanita.finanze.it";
        public const string FormatoData = "yyyy-MM-dd HH:mm:ss";

        /// <summary>Process state of an NRE as the SAC numbers it (3 to dispense, 4 cancelled, 10 drugs expired).</summary>
        public const int DaErogare = 3, Annullata = 4, Scaduta = 10;

        /// <summary>An issued NRE with the prescription it carries.</summary>
        public class Ricetta
        {
            public string Nre { get; set; }
            public string CodAutenticazione { get; set; }
            public string DataInserimento { get; set; }
            public string Utente { get; set; }
            public string CfAssistito { get; set; }
            public int Stato { get; set; }
            public string DataAnnullamento { get; set; }
            /// <summary>The request's header fields as sent (name, value), the encrypted tax code replaced by the clear one.</summary>
            public Dictionary<string, string> Testata { get; set; } = new Dictionary<string, string>();
            public List<Dictionary<string, string>> Dettagli { get; set; } = new List<Dictionary<string, string>>();

            public string Campo(string nome)
            {
                return Testata.TryGetValue(nome, out var v) ? v : null;
            }

            /// <summary>The state now: a drugs prescription still to dispense expires 30 days after the day it was written.</summary>
            public int StatoProcesso(DateTime oggi)
            {
                if (Stato == DaErogare && Campo("tipoPrescrizione") == "F" && TryData(Campo("dataCompilazione"), out var d) && oggi.Date > d.Date.AddDays(30))
                    return Scaduta;
                return Stato;
            }

            public bool Del(string cf)
            {
                return cf != null && (string.Equals(Campo("cfMedico1"), cf, StringComparison.OrdinalIgnoreCase) || string.Equals(Campo("cfMedico2"), cf, StringComparison.OrdinalIgnoreCase));
            }
        }

        private class Registro
        {
            public long UltimoNre { get; set; }
            public long UltimoProtocollo { get; set; }
            public List<Ricetta> Ricette { get; set; } = new List<Ricetta>();
        }

        private static readonly object Lock = new object();
        private static readonly string File_ = Path.Combine(SistemaTsState.Data, "sistemats-dem.json");
        private static Registro registro;
        private static SistemaTsState ts;

        /// <summary>Accounts and the key pair; made after MapSistemaTs, so it loads the key pair that one made.</summary>
        public static SistemaTsState Ts
        {
            get { lock (Lock) return ts ??= new SistemaTsState(); }
        }

        private static Registro Reg
        {
            get
            {
                if (registro == null)
                    registro = File.Exists(File_) ? JsonSerializer.Deserialize<Registro>(File.ReadAllText(File_)) : new Registro();
                return registro;
            }
        }

        private static void Salva()
        {
            File.WriteAllText(File_, JsonSerializer.Serialize(Reg));
        }

        /// <summary>Runs an action on the register, one request at a time, and keeps what it changed.</summary>
        public static T Con<T>(Func<List<Ricetta>, T> azione, bool modifica)
        {
            lock (Lock)
            {
                var r = azione(Reg.Ricette);
                if (modifica) Salva();
                return r;
            }
        }

        /// <summary>Registers a prescription under a new NRE: 5 characters (region code, "0A") and a 10-digit progressive;
        /// the authentication code is the day (yyyyMMdd) followed by the 22-digit SAC protocol.</summary>
        public static Ricetta Emetti(Ricetta r, DateTime ora)
        {
            lock (Lock)
            {
                var reg = Reg;
                reg.UltimoNre++;
                reg.UltimoProtocollo++;
                string regione = (r.Campo("codRegione") ?? "000").PadLeft(3, '0');
                r.Nre = regione.Substring(0, 3) + "0A" + reg.UltimoNre.ToString("D10", CultureInfo.InvariantCulture);
                r.CodAutenticazione = ora.ToString("yyyyMMdd", CultureInfo.InvariantCulture) + ora.ToString("yyMMddHHmmss", CultureInfo.InvariantCulture) + reg.UltimoProtocollo.ToString("D10", CultureInfo.InvariantCulture);
                r.DataInserimento = ora.ToString(FormatoData, CultureInfo.InvariantCulture);
                r.Stato = DaErogare;
                reg.Ricette.Add(r);
                Salva();
                return r;
            }
        }

        public static bool TryData(string s, out DateTime d)
        {
            d = default;
            if (string.IsNullOrWhiteSpace(s)) return false;
            s = s.Trim();
            return DateTime.TryParseExact(s, new[] { FormatoData, "yyyy-MM-dd" }, CultureInfo.InvariantCulture, DateTimeStyles.None, out d);
        }

        /// <summary>The members of a request part by local name (the client may or may not qualify them).</summary>
        public static Dictionary<string, string> Campi(XElement e)
        {
            var d = new Dictionary<string, string>();
            if (e == null) return d;
            foreach (var c in e.Elements())
                if (!c.HasElements) d[c.Name.LocalName] = Soap.Text(c);
            return d;
        }

        public static XElement Lista(XElement e, string nome)
        {
            return e?.Elements().FirstOrDefault(c => c.Name.LocalName == nome);
        }

        public class Errore
        {
            public string Codice, Esito, ProgPresc, Tipo = "Bloccante";
        }

        public static XElement ElencoErrori(XNamespace ns, IEnumerable<Errore> errori)
        {
            return new XElement(ns + "ElencoErroriRicette", errori.Select(e => new XElement(TipoDati + "ErroreRicetta",
                new XElement(TipoDati + "codEsito", e.Codice),
                new XElement(TipoDati + "esito", e.Esito),
                e.ProgPresc == null ? null : new XElement(TipoDati + "progPresc", e.ProgPresc),
                new XElement(TipoDati + "tipoErrore", e.Tipo))));
        }

        public static XElement ElencoComunicazioni(XNamespace ns, params (string Codice, string Messaggio)[] comunicazioni)
        {
            return new XElement(ns + "ElencoComunicazioni", comunicazioni.Select(c => new XElement(TipoDati + "Comunicazione",
                new XElement(TipoDati + "codice", c.Codice), new XElement(TipoDati + "messaggio", c.Messaggio))));
        }

        /// <summary>Member of the receipt in the receipt's namespace; nothing when the value is missing.</summary>
        public static XElement Val(XNamespace ns, string nome, string valore)
        {
            return valore == null ? null : new XElement(ns + nome, valore);
        }

        /// <summary>The SOAP reply whose body is the receipt part. The part element itself goes unqualified: Mono's WCF
        /// client writes and reads an unwrapped part without its namespace (its members keep theirs).</summary>
        public static IResult Reply(XElement ricevuta)
        {
            ricevuta.Name = ricevuta.Name.LocalName;
            var env = new XElement(Soap.Env + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap.Env), new XElement(Soap.Env + "Body", ricevuta));
            return Results.Text(env.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8");
        }

        /// <summary>Maps a dem operation: HTTP Basic account of datibase, the SOAP part (first element of the body), and
        /// the PIN the part carries (pinCode, encrypted with Sanitelcf.cer); a wrong PIN is answered by the service's
        /// own receipt with a blocking error.</summary>
        public static void Map(IEndpointRouteBuilder app, string path, Func<XElement, SistemaTsState.Utente, bool, IResult> handler)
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
                string pin = Ts.Decrypt(Soap.Child(r.Operation, "pinCode"));
                return handler(r.Operation, utente, pin != null && utente.Pincode.Contains(pin));
            });
        }

        public static readonly Errore PinErrato = new Errore { Codice = "5002", Esito = "Pincode non valido" };
    }
}
