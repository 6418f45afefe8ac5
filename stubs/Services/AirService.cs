// Stand-in for the regional AIR services that 002 AggiornamentoDordalix (ARSAN mode) sends the type 2 diabetes forms to:
// PatientDataService (/air/PatientDataService) and RelevationService (/air/RelevationService), ASMX document/literal
// wrapped, namespace http://air.di.bralalio.it/, parts unqualified.
// getAuthorizationToken checks the doctor's credentials (password as the MD5 hex the program sends, the role "M") and gives
// a token valid for the day; every write needs that token and the doctor it was given to. doWriteAnagraficData registers
// the patient under the doctor and gives back his citizenId (the same one for the same tax code), the enrolment dates and
// the relevations (start-up, quarters, semester, year) are kept under that patient. What each doctor sent is kept in
// SERVICES_DATA/air/<MMGCodFisc>.xml and can be read back with GET /air/medico?cf=<MMGCodFisc>.
using System.Globalization;
using System.Xml.Linq;
using SistStandIn;

namespace AggiornamentoStandIn
{
    public static class AirService
    {
        static readonly XNamespace Ns = "http://air.di.bralalio.it/";
        static readonly string Data = Path.Combine(Environment.GetEnvironmentVariable("SERVICES_DATA") ?? AppContext.BaseDirectory, "air");
        static readonly Dictionary<string, (string Medico, DateTime Scadenza)> Token = new Dictionary<string, (string, DateTime)>();

        static readonly Dictionary<string, string> Rilevazioni = new Dictionary<string, string>
        {
            { "doWriteStartUpPatientData", "StartUp" }, { "doWriteQuarter1PatientData", "Quarter1" },
            { "doWriteSemestralPatientData", "Semestral" }, { "doWriteQuarter3PatientData", "Quarter3" },
            { "doWriteYearlyPatientData", "Yearly" },
        };

        public static void Map(WebApplication app)
        {
            Directory.CreateDirectory(Data);
            MapSoap(app, "/air/PatientDataService", PatientData);
            MapSoap(app, "/air/RelevationService", Relevation);
            app.MapGet("/air/medico", (string cf) =>
            {
                lock (typeof(AirService))
                {
                    return Results.Text(Medico(cf).ToString(), "text/xml; charset=utf-8");
                }
            });
        }

        static void MapSoap(WebApplication app, string path, Func<Soap.Request, IResult> handler)
        {
            app.MapPost(path, async (HttpRequest http) =>
            {
                Soap.Request r;
                try { r = await Soap.Read(http); }
                catch (Exception e) { return Soap.Fault("Messaggio SOAP non valido: " + e.Message); }
                if (r.Operation == null) return Soap.Fault("Body SOAP vuoto");
                lock (typeof(AirService))
                {
                    try { return handler(r); }
                    catch (InvalidOperationException e) { return Soap.Fault(e.Message); }
                }
            });
        }

        static IResult PatientData(Soap.Request r)
        {
            switch (r.Name)
            {
                case "getAuthorizationToken": return Autorizza(r);
                case "getVersion": return Risposta(r.Name, new XElement("return", "1.0"));
                case "doWriteAnagraficData":
                {
                    string mmg = Autorizzato(r);
                    XElement dati = r.El("patientAnagraficData");
                    string cf = Soap.Child(dati, "patientCodFisc");
                    if (!Soap.IsCodiceFiscale(cf)) throw new InvalidOperationException("patientCodFisc non valido: " + cf);
                    XElement medico = Medico(mmg);
                    XElement paz = medico.Elements("paziente").FirstOrDefault(p => (string)p.Attribute("cf") == cf);
                    if (paz == null)
                    {
                        // citizenId: the region's identifier of the patient, the same for every doctor who sends him
                        paz = new XElement("paziente", new XAttribute("cf", cf), new XAttribute("citizenId", CitizenId(cf)));
                        medico.Add(paz);
                    }
                    paz.Elements("anagrafica").Remove();
                    paz.AddFirst(new XElement("anagrafica", dati.Elements().Select(e => new XElement(e.Name.LocalName, e.Value))));
                    Salva(mmg, medico);
                    return Risposta(r.Name, new XElement("return",
                        new XElement("citizenId", (string)paz.Attribute("citizenId")), new XElement("result", "true")));
                }
                case "doWritePatientEnrollmentDate":
                case "doWritePatientDisenrollmentDate":
                {
                    string mmg = Autorizzato(r);
                    XElement paz = Paziente(mmg, r.Str("citizenId"));
                    string nome = r.Name == "doWritePatientEnrollmentDate" ? "arruolamento" : "disarruolamento";
                    string data = r.Str(r.Name == "doWritePatientEnrollmentDate" ? "enrollDate" : "disenrollDate");
                    if (!DateTime.TryParse(data, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, out DateTime d))
                        throw new InvalidOperationException("Data non valida: " + data);
                    paz.Elements(nome).Remove();
                    paz.Add(new XElement(nome, d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)));
                    Salva(mmg, paz.Parent);
                    return Risposta(r.Name, new XElement("return", "true"));
                }
            }
            return Soap.Fault("Operazione non supportata: " + r.Name);
        }

        static IResult Relevation(Soap.Request r)
        {
            if (r.Name == "getAuthorizationToken") return Autorizza(r);
            if (r.Name == "getVersion") return Risposta(r.Name, new XElement("return", "1.0"));
            if (!Rilevazioni.TryGetValue(r.Name, out string tipo)) return Soap.Fault("Operazione non supportata: " + r.Name);
            string mmg = Autorizzato(r);
            XElement rel = r.El("relevation");
            string anno = r.Str("year");
            if (rel == null || !int.TryParse(anno, out int a) || a < 2000) throw new InvalidOperationException("Rilevazione o anno mancanti");
            XElement paz = Paziente(mmg, Soap.Child(rel, "citizenId"));
            // one relevation of each kind per year: a new send replaces the previous one
            paz.Elements("rilevazione").Where(x => (string)x.Attribute("tipo") == tipo && (string)x.Attribute("anno") == anno).Remove();
            paz.Add(new XElement("rilevazione", new XAttribute("tipo", tipo), new XAttribute("anno", anno), Copia(rel).Elements()));
            Salva(mmg, paz.Parent);
            return Risposta(r.Name, new XElement("return", "true"));
        }

        static IResult Autorizza(Soap.Request r)
        {
            string mmg = r.Str("MMGCodFisc");
            XElement auth = r.El("AuthenticationToken");
            string user = Soap.Child(auth, "username"), pwd = Soap.Child(auth, "password");
            if (string.IsNullOrEmpty(mmg) || !string.Equals(user, mmg, StringComparison.OrdinalIgnoreCase))
                throw new InvalidOperationException("Utente non riconosciuto");
            if (pwd == null || pwd.Length != 32 || !pwd.All(Uri.IsHexDigit))
                throw new InvalidOperationException("Password non valida");
            if (Soap.Child(auth, "role") != "M" || string.IsNullOrEmpty(Soap.Child(auth, "clientSecret")))
                throw new InvalidOperationException("Client non autorizzato");
            string t = Guid.NewGuid().ToString("N");
            Token[t] = (mmg.ToUpperInvariant(), DateTime.Now.AddDays(1));
            return Risposta(r.Name, new XElement("return", new XElement("token", t)));
        }

        // the doctor a write is made for, once his token is checked
        static string Autorizzato(Soap.Request r)
        {
            string t = Soap.Child(r.El("securityToken"), "token");
            string mmg = (r.Str("MMGCodFisc") ?? "").ToUpperInvariant();
            if (t == null || !Token.TryGetValue(t, out var v) || v.Scadenza < DateTime.Now)
                throw new InvalidOperationException("Token di autorizzazione non valido o scaduto");
            if (v.Medico != mmg) throw new InvalidOperationException("Token non rilasciato al medico " + mmg);
            return mmg;
        }

        static XElement Paziente(string mmg, string citizenId)
        {
            XElement paz = Medico(mmg).Elements("paziente").FirstOrDefault(p => (string)p.Attribute("citizenId") == citizenId);
            if (paz == null) throw new InvalidOperationException("Paziente non registrato: " + citizenId);
            return paz;
        }

        static string CitizenId(string cf)
        {
            using var md5 = System.Security.Cryptography.MD5.Create();
            byte[] h = md5.ComputeHash(System.Text.Encoding.ASCII.GetBytes(cf.ToUpperInvariant()));
            return (BitConverter.ToUInt32(h, 0) % 900000000 + 100000000).ToString(CultureInfo.InvariantCulture);
        }

        static XElement Copia(XElement e)
        {
            return new XElement(e.Name.LocalName, e.HasElements ? e.Elements().Select(Copia) : (object)e.Value);
        }

        static string File_(string mmg)
        {
            if (string.IsNullOrEmpty(mmg) || mmg.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 || mmg.Contains(".."))
                throw new InvalidOperationException("Codice fiscale del medico non valido");
            return Path.Combine(Data, mmg.ToUpperInvariant() + ".xml");
        }

        static XElement Medico(string mmg)
        {
            string f = File_(mmg);
            return File.Exists(f) ? XElement.Load(f) : new XElement("medico", new XAttribute("cf", mmg.ToUpperInvariant()));
        }

        static void Salva(string mmg, XElement medico)
        {
            medico.Save(File_(mmg));
        }

        static IResult Risposta(string op, XElement ret)
        {
            return Soap.Reply(Ns, op, ret);
        }
    }
}
