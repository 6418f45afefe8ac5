// Stand-in for the NetMedica (FIMMG) clinical record service that 002 AggiornamentoDordalix reads (FIMMGwsdl, /fimmg/FIMMGwsdl,
// SOAP RPC/encoded, namespace urn:FIMMGwsdl): login, search_pazienti_small and search.
// Each doctor's portal is kept in SERVICES_DATA/fimmg/<user>.xml: his password (set at his first login, checked after), his
// details and the records of his patients. The records are what the doctor keeps on the portal (its own web pages, here
// POST /fimmg/portale?user=<user> with a <paziente cf cognome nome sesso datanascita> element holding <farmaco .../> and
// <allergia .../> elements, attributes named as the service's fields; DELETE /fimmg/portale?user=<user>&cf=<prefix> removes
// the patients whose tax code starts so); GET /fimmg/portale?user=<user> reads them back.
// login gives a session token, the other operations need it; search_pazienti_small matches each given field as a prefix
// (all of them for tiporicerca AND, any for OR).
using System.Globalization;
using System.Xml.Linq;
using SistStandIn;

namespace AggiornamentoStandIn
{
    public static class FimmgService
    {
        static readonly XNamespace Ns = "urn:FIMMGwsdl";
        static readonly XNamespace Enc = "http://schemas.xmlsoap.org/soap/encoding/";
        static readonly XNamespace Xsi = "http://www.w3.org/2001/XMLSchema-instance";
        static readonly XNamespace Xsd = "http://www.w3.org/2001/XMLSchema";
        static readonly string Data = Path.Combine(Environment.GetEnvironmentVariable("SERVICES_DATA") ?? AppContext.BaseDirectory, "fimmg");
        static readonly Dictionary<string, string> Sessioni = new Dictionary<string, string>();

        public static void Map(WebApplication app)
        {
            Directory.CreateDirectory(Data);
            app.MapPost("/fimmg/FIMMGwsdl", async (HttpRequest http) =>
            {
                Soap.Request r;
                try { r = await Soap.Read(http); }
                catch (Exception e) { return Soap.Fault("Messaggio SOAP non valido: " + e.Message); }
                if (r.Operation == null) return Soap.Fault("Body SOAP vuoto");
                lock (typeof(FimmgService))
                {
                    try { return Handle(r); }
                    catch (InvalidOperationException e) { return Soap.Fault(e.Message); }
                }
            });
            app.MapPost("/fimmg/portale", async (HttpRequest http, string user) =>
            {
                using var reader = new StreamReader(http.Body);
                XElement paz = XElement.Parse(await reader.ReadToEndAsync());
                lock (typeof(FimmgService))
                {
                    XElement u = Utente(user);
                    string cf = (string)paz.Attribute("cf");
                    if (paz.Name != "paziente" || !Soap.IsCodiceFiscale(cf)) return Results.BadRequest("paziente con cf di 16 caratteri atteso");
                    XElement vecchio = u.Elements("paziente").FirstOrDefault(p => (string)p.Attribute("cf") == cf);
                    string id = vecchio != null ? (string)vecchio.Attribute("id_paziente") : (u.Elements("paziente").Count() + 1).ToString(CultureInfo.InvariantCulture);
                    vecchio?.Remove();
                    paz.SetAttributeValue("id_paziente", id);
                    u.Add(paz);
                    Salva(u);
                    return Results.Text(id);
                }
            });
            app.MapDelete("/fimmg/portale", (string user, string cf) =>
            {
                lock (typeof(FimmgService))
                {
                    XElement u = Utente(user);
                    u.Elements("paziente").Where(p => ((string)p.Attribute("cf") ?? "").StartsWith(cf ?? "", StringComparison.OrdinalIgnoreCase)).Remove();
                    Salva(u);
                    return Results.Ok();
                }
            });
            app.MapGet("/fimmg/portale", (string user) =>
            {
                lock (typeof(FimmgService))
                {
                    return Results.Text(Utente(user).ToString(), "text/xml; charset=utf-8");
                }
            });
        }

        static IResult Handle(Soap.Request r)
        {
            switch (r.Name)
            {
                case "login":
                {
                    string user = r.Str("user"), pwd = r.Str("pwd");
                    if (string.IsNullOrEmpty(user) || string.IsNullOrEmpty(pwd) || string.IsNullOrEmpty(r.Str("keycartella")))
                        throw new InvalidOperationException("Credenziali mancanti");
                    XElement u = Utente(user);
                    // The real service only logs in accounts that already exist on it; this stub
                    // instead creates the account with whatever password the first login sends,
                    // and from then on refuses any other password.
                    if (u.Attribute("pwd") == null)
                    {
                        // first access: the doctor registers with these credentials
                        u.SetAttributeValue("pwd", pwd);
                        u.SetAttributeValue("id_utente", (Directory.GetFiles(Data, "*.xml").Length + 1).ToString(CultureInfo.InvariantCulture));
                        Salva(u);
                    }
                    else if ((string)u.Attribute("pwd") != pwd)
                        throw new InvalidOperationException("Login non riuscito: password errata");
                    string token = Guid.NewGuid().ToString("N");
                    Sessioni[token] = user;
                    string cognome = (string)u.Attribute("cognome") ?? user, nome = (string)u.Attribute("nome") ?? "", cf = (string)u.Attribute("cf") ?? "";
                    return Risposta(r.Name, Oggetto("return", "utente",
                        Campo("id_utente", (string)u.Attribute("id_utente"), "positiveInteger"),
                        Campo("user", user), Campo("cognome", cognome), Campo("nome", nome), Campo("cf", cf),
                        Campo("professione", (string)u.Attribute("professione") ?? "MMG"),
                        Oggetto("utentisel", "utentisel", Vettore("idutentisel", "utentesel", new[]
                        {
                            Oggetto("item", "utentesel", Campo("cognome", cognome), Campo("nome", nome), Campo("cf", cf))
                        })),
                        Campo("token", token), Campo("keycartella", r.Str("keycartella"))));
                }
                case "search_pazienti_small":
                {
                    XElement u = Sessione(r);
                    var criteri = new[] { ("id_paziente", "id_paziente"), ("cognome", "cognome"), ("nome", "nome"), ("cfpaziente", "cf"), ("datadinascita", "datanascita") }
                        .Select(c => (Valore: r.Str(c.Item1), Campo: c.Item2)).Where(c => !string.IsNullOrEmpty(c.Valore)).ToList();
                    bool tutti = !string.Equals(r.Str("tiporicerca"), "OR", StringComparison.OrdinalIgnoreCase);
                    Func<XElement, (string Valore, string Campo), bool> corrisponde = (p, c) =>
                        ((string)p.Attribute(c.Campo) ?? "").StartsWith(c.Valore, StringComparison.OrdinalIgnoreCase);
                    var trovati = u.Elements("paziente").Where(p => criteri.Count == 0 || (tutti ? criteri.All(c => corrisponde(p, c)) : criteri.Any(c => corrisponde(p, c))));
                    return Risposta(r.Name, Oggetto("return", "pazientiSmall", Vettore("idpazientiSmall", "pazienteSmall", trovati.Select(p =>
                        Oggetto("item", "pazienteSmall", Campo("id_paziente", (string)p.Attribute("id_paziente")), Campo("cfpaziente", (string)p.Attribute("cf")),
                            Campo("cognome", (string)p.Attribute("cognome")), Campo("nome", (string)p.Attribute("nome")),
                            Campo("sesso", (string)p.Attribute("sesso") == "F" ? "F" : "M", "sesso", Ns), Campo("datanascita", (string)p.Attribute("datanascita")),
                            Campo("nome_medico", (string)u.Attribute("nome")), Campo("cognome_medico", (string)u.Attribute("cognome")))))));
                }
                case "search":
                {
                    XElement u = Sessione(r);
                    string id = r.Str("id_paziente");
                    XElement p = u.Elements("paziente").FirstOrDefault(x => (string)x.Attribute("id_paziente") == id);
                    if (p == null) throw new InvalidOperationException("Paziente non trovato: " + id);
                    return Risposta(r.Name, Oggetto("return", "cartelle", Vettore("idcartelle", "cartella", new[]
                    {
                        Oggetto("item", "cartella",
                            Oggetto("allergie", "allergie", Vettore("idallergie", "allergia", p.Elements("allergia").Select(a => Record("allergia", a, id)))),
                            Oggetto("farmaci", "farmaci", Vettore("idfarmaci", "farmaco", p.Elements("farmaco").Select(f => Record("farmaco", f, id)))))
                    })));
                }
            }
            return Soap.Fault("Operazione non supportata: " + r.Name);
        }

        static readonly string[] Date = { "dataprescr", "datains", "dataup", "data_ril" };

        // one record of the patient's file: its attributes as fields (dates, written dd/MM/yyyy on the portal, as xsd:date; numconf a positive integer)
        static XElement Record(string tipo, XElement e, string idPaziente)
        {
            var campi = new List<XElement> { Campo("id_paziente", idPaziente) };
            foreach (XAttribute a in e.Attributes().Where(a => a.Name != "id_paziente"))
            {
                string n = a.Name.LocalName;
                if (Date.Contains(n))
                    campi.Add(Campo(n, DateTime.ParseExact(a.Value, new[] { "dd/MM/yyyy", "d/M/yyyy", "yyyy-MM-dd" }, CultureInfo.InvariantCulture, DateTimeStyles.None).ToString("yyyy-MM-dd", CultureInfo.InvariantCulture), "date"));
                else
                    campi.Add(Campo(n, a.Value, n == "numconf" ? "positiveInteger" : "string"));
            }
            return Oggetto("item", tipo, campi.ToArray());
        }

        static XElement Sessione(Soap.Request r)
        {
            string t = r.Str("token");
            if (t == null || !Sessioni.TryGetValue(t, out string user)) throw new InvalidOperationException("Sessione non valida: eseguire il login");
            if (string.IsNullOrEmpty(r.Str("keycartella"))) throw new InvalidOperationException("keycartella mancante");
            return Utente(user);
        }

        static XElement Campo(string nome, string valore, string tipo = "string", XNamespace ns = null)
        {
            if (valore == null) return null;
            return new XElement(nome, new XAttribute(Xsi + "type", (ns == null ? "xsd:" : "tns:") + tipo), valore);
        }

        static XElement Oggetto(string nome, string tipo, params XElement[] campi)
        {
            return new XElement(nome, new XAttribute(Xsi + "type", "tns:" + tipo), campi.Where(c => c != null));
        }

        static XElement Vettore(string nome, string tipo, IEnumerable<XElement> items)
        {
            var lista = items.ToList();
            return new XElement(nome, new XAttribute(Xsi + "type", "SOAP-ENC:Array"),
                new XAttribute(Enc + "arrayType", "tns:" + tipo + "[" + lista.Count + "]"), lista);
        }

        static IResult Risposta(string op, XElement ret)
        {
            var env = new XElement(Soap.Env + "Envelope",
                new XAttribute(XNamespace.Xmlns + "SOAP-ENV", Soap.Env), new XAttribute(XNamespace.Xmlns + "SOAP-ENC", Enc),
                new XAttribute(XNamespace.Xmlns + "xsi", Xsi), new XAttribute(XNamespace.Xmlns + "xsd", Xsd),
                new XAttribute(XNamespace.Xmlns + "tns", Ns), new XAttribute(Soap.Env + "encodingStyle", Enc.NamespaceName),
                new XElement(Soap.Env + "Body", new XElement(Ns + (op + "Response"), ret)));
            return Results.Text(env.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8");
        }

        static string File_(string user)
        {
            if (string.IsNullOrEmpty(user) || user.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 || user.Contains(".."))
                throw new InvalidOperationException("Utente non valido");
            return Path.Combine(Data, user + ".xml");
        }

        static XElement Utente(string user)
        {
            string f = File_(user);
            return File.Exists(f) ? XElement.Load(f) : new XElement("utente", new XAttribute("user", user));
        }

        static void Salva(XElement u)
        {
            u.Save(File_((string)u.Attribute("user")));
        }
    }
}
