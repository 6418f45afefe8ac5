// Stand-in for the Sistema TS (MEF) services 004 calls: what they share. The accounts (identification code, password,
// PIN) are those the practice keeps in datibase.Impostazioni; the prescription sendings the SAC received are the rows the
// program marked with the SAC's protocol in DB<codice medico>.Prescrizioni; both are read from the SQL Server stand-in's
// catalog files (folder SQLSERVER_DATA). The key pair whose certificate the program uses as Sanitelcf.cer is made on first
// start in SERVICES_DATA (else beside the stand-in) as sistemats.cer / sistemats.key, and the certificate is published at
// /sistemats/Sanitelcf.cer. Requests and replies are SOAP 1.1 in the XmlSerializer form of the program's proxies: wrapper
// element in the service namespace, every part and member unqualified, members in declaration order.
using System.Globalization;
using System.Security.Cryptography;
using System.Security.Cryptography.X509Certificates;
using System.Text;
using System.Xml.Linq;
using Microsoft.Data.Sqlite;
using SistStandIn;

namespace SistemaTsStandIn
{
    public class SistemaTsState
    {
        public static readonly string SqlData = Environment.GetEnvironmentVariable("SQLSERVER_DATA") ?? ".";
        public static readonly string Data = Environment.GetEnvironmentVariable("SERVICES_DATA") ?? AppContext.BaseDirectory;
        public static readonly CultureInfo It = CultureInfo.InvariantCulture;

        private readonly RSA chiave;

        public SistemaTsState()
        {
            Directory.CreateDirectory(Data);
            string cer = Path.Combine(Data, "sistemats.cer"), key = Path.Combine(Data, "sistemats.key");
            chiave = RSA.Create(2048);
            if (File.Exists(cer) && File.Exists(key))
            {
                chiave.ImportFromPem(File.ReadAllText(key));
                return;
            }
            var req = new CertificateRequest("CN=Sistema TS stand-in, O=Stand-in, C=IT", chiave, HashAlgorithmName.SHA256, RSASignaturePadding.Pkcs1);
            using var cert = req.CreateSelfSigned(DateTimeOffset.UtcNow.AddDays(-1), DateTimeOffset.UtcNow.AddYears(20));
            File.WriteAllText(key, chiave.ExportPkcs8PrivateKeyPem());
            File.WriteAllBytes(cer, cert.Export(X509ContentType.Cert));
        }

        /// <summary>A field the program encrypted with the certificate's public key (Base64 of RSA PKCS#1 v1.5).</summary>
        public string Decrypt(string base64)
        {
            if (string.IsNullOrEmpty(base64)) return null;
            try
            {
                return Encoding.UTF8.GetString(chiave.Decrypt(Convert.FromBase64String(base64), RSAEncryptionPadding.Pkcs1));
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>A Sistema TS user: the studios (codici medico) that registered this identification code and password.</summary>
        public class Utente
        {
            public string CodIdentificativo;
            public readonly List<string> CodMed = new List<string>();
            public readonly List<string> Pincode = new List<string>();
        }

        private static SqliteConnection Catalogo(string nome)
        {
            string file = Path.Combine(SqlData, nome + ".db");
            if (!File.Exists(file)) return null;
            var c = new SqliteConnection(new SqliteConnectionStringBuilder { DataSource = file, Mode = SqliteOpenMode.ReadOnly, Pooling = false }.ToString());
            c.Open();
            return c;
        }

        /// <summary>The account whose identification code and password are those of the HTTP Basic header, or null.</summary>
        public Utente Autentica(HttpRequest http)
        {
            string h = http.Headers.Authorization.ToString();
            if (!h.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase)) return null;
            string pair;
            try
            {
                pair = Encoding.UTF8.GetString(Convert.FromBase64String(h.Substring(6).Trim()));
            }
            catch (FormatException)
            {
                return null;
            }
            int colon = pair.IndexOf(':');
            if (colon < 0) return null;
            string user = pair.Substring(0, colon), password = pair.Substring(colon + 1);
            using var db = Catalogo("datibase");
            if (db == null) return null;
            var cmd = db.CreateCommand();
            cmd.CommandText = "SELECT CodMed FROM Impostazioni WHERE Chiave = 'CodIdentificativo' AND Valore = $u";
            cmd.Parameters.AddWithValue("$u", user);
            var codici = new List<string>();
            using (var r = cmd.ExecuteReader())
                while (r.Read()) codici.Add(r.GetString(0));
            var u = new Utente { CodIdentificativo = user };
            foreach (string codMed in codici)
            {
                if (Impostazione(db, codMed, "PasswordSistemaTS") != password) continue;
                u.CodMed.Add(codMed);
                u.Pincode.Add(Impostazione(db, codMed, "Pincode"));
            }
            return u.CodMed.Count == 0 ? null : u;
        }

        private static string Impostazione(SqliteConnection db, string codMed, string chiave)
        {
            var cmd = db.CreateCommand();
            cmd.CommandText = "SELECT Valore FROM Impostazioni WHERE Chiave = $k AND CodMed = $c";
            cmd.Parameters.AddWithValue("$k", chiave);
            cmd.Parameters.AddWithValue("$c", codMed);
            return cmd.ExecuteScalar() as string;
        }

        public class Ricetta
        {
            public string CodRicetta, CfAssistito;
            public readonly List<(string Codice, string Descrizione)> Errori = new List<(string, string)>();
        }

        public class Invio
        {
            public string ProtocolloSac;
            public DateTime DataInvio;
            public readonly List<Ricetta> Ricette = new List<Ricetta>();

            /// <summary>1 to process, 2 processed, 3 with errors, 5 wholly rejected.</summary>
            public int Stato
            {
                get
                {
                    int errate = Ricette.Count(r => r.Errori.Count > 0);
                    return errate == 0 ? 2 : errate == Ricette.Count ? 5 : 3;
                }
            }
        }

        /// <summary>The sendings of the user's studios accepted by the SAC with a date in [da, a], each with its prescriptions checked.</summary>
        public List<Invio> Invii(Utente u, DateTime da, DateTime a)
        {
            var invii = new Dictionary<string, Invio>();
            foreach (string codMed in u.CodMed)
                LeggiInvii(codMed, da, a, invii);
            foreach (var caricato in InvioTelematicoSanitaService.Invii(u, da, a)) invii[caricato.ProtocolloSac] = caricato;
            return invii.Values.OrderBy(i => i.DataInvio).ToList();
        }

        private static void LeggiInvii(string codMed, DateTime da, DateTime a, Dictionary<string, Invio> invii)
        {
            using var db = Catalogo("DB" + codMed);
            if (db == null) return;
            var cmd = db.CreateCommand();
            cmd.CommandText = "SELECT p.protocolloSAC, p.dataAccoglienza, p.Ricetta, p.CodBarreUno, p.CodBarreDue, a.CF FROM Prescrizioni p LEFT JOIN [Anagrafica Pazienti] a ON a.Codice = p.Codice " +
                              "WHERE p.protocolloSAC IS NOT NULL AND p.protocolloSAC <> ''";
            using var r = cmd.ExecuteReader();
            while (r.Read())
            {
                if (r.IsDBNull(1) || !DateTime.TryParse(r.GetString(1), CultureInfo.InvariantCulture, DateTimeStyles.None, out var data)) continue;
                if (data.Date < da.Date || data.Date > a.Date) continue;
                string prot = r.GetString(0);
                if (!invii.TryGetValue(prot, out var invio))
                    invii[prot] = invio = new Invio { ProtocolloSac = prot, DataInvio = data };
                string bar1 = r.IsDBNull(3) ? "" : r.GetString(3), bar2 = r.IsDBNull(4) ? "" : r.GetString(4);
                string codRicetta = bar1 + bar2;
                if (invio.Ricette.Any(x => x.CodRicetta == codRicetta)) continue;
                var ricetta = new Ricetta { CodRicetta = codRicetta, CfAssistito = r.IsDBNull(5) ? null : r.GetString(5) };
                if (bar1.Length != 5 || !bar1.All(char.IsDigit) || bar2.Length < 9 || !bar2.All(char.IsDigit))
                    ricetta.Errori.Add(("1001", "Codice ricetta non valido: " + codRicetta));
                if (!Soap.IsCodiceFiscale(ricetta.CfAssistito))
                    ricetta.Errori.Add(("2001", "Codice fiscale assistito non valido"));
                invio.Ricette.Add(ricetta);
            }
        }

        public class Ricettario
        {
            public string CodReg, AnnRicettario, PrgRicettario, CodAsl;
        }

        /// <summary>The prescription pads the ASL delivered to the user on the given day's month, from the register
        /// SERVICES_DATA/sistemats-ricettari.txt (lines: identification code;region;year;progressive;ASL;dd/MM/yyyy).</summary>
        public List<Ricettario> Ricettari(Utente u, DateTime mese)
        {
            var lista = new List<Ricettario>();
            string file = Path.Combine(Data, "sistemats-ricettari.txt");
            if (!File.Exists(file)) return lista;
            foreach (string riga in File.ReadAllLines(file))
            {
                var c = riga.Split(';');
                if (c.Length < 6 || !string.Equals(c[0].Trim(), u.CodIdentificativo, StringComparison.OrdinalIgnoreCase)) continue;
                if (!TryData(c[5], out var consegna) || consegna.Year != mese.Year || consegna.Month != mese.Month) continue;
                lista.Add(new Ricettario { CodReg = c[1].Trim(), AnnRicettario = c[2].Trim(), PrgRicettario = c[3].Trim(), CodAsl = c[4].Trim() });
            }
            return lista;
        }

        public static bool TryData(string s, out DateTime d)
        {
            d = default;
            if (s == null) return false;
            s = s.Trim();
            return DateTime.TryParseExact(s.Length > 10 ? s.Substring(0, 10) : s, "dd/MM/yyyy", It, DateTimeStyles.None, out d);
        }
    }

    /// <summary>SOAP in the XmlSerializer form the program's Sistema TS proxies use.</summary>
    public static class SoapTs
    {
        /// <summary>The DTO part of a wrapped request (first child of the operation element).</summary>
        public static XElement Dto(Soap.Request r)
        {
            return r.Operation.Elements().FirstOrDefault();
        }

        public static XElement Val(string name, object value)
        {
            return value == null ? null : new XElement(name, value);
        }

        public static IResult Reply(XNamespace ns, string operation, string part, params XElement[] members)
        {
            return Soap.Reply(ns, operation, new XElement(part, members.Where(m => m != null)));
        }

        public static IResult NonAutorizzato()
        {
            return Results.Text("Unauthorized", "text/plain", statusCode: 401);
        }

        public static void MapSistemaTs(this IEndpointRouteBuilder app)
        {
            var state = new SistemaTsState();
            Map(app, "/sistemats/ElencoSinteticoStatoInvii", (r, u) => ElencoSinteticoStatoInviiService.Handle(r, u, state));
            Map(app, "/sistemats/ElencoAnaliticoEsitoRicette", (r, u) => ElencoAnaliticoEsitoRicetteService.Handle(r, u, state));
            Map(app, "/sistemats/ElencoRicettari", (r, u) => ElencoRicettariService.Handle(r, u, state));
            // The certificate whose public key encrypts PIN and tax codes, published for download as Sanitelcf.cer.
            app.MapGet("/sistemats/Sanitelcf.cer", () => Results.File(File.ReadAllBytes(Path.Combine(SistemaTsState.Data, "sistemats.cer")), "application/pkix-cert", "Sanitelcf.cer"));

            void Map(IEndpointRouteBuilder a, string path, Func<Soap.Request, SistemaTsState.Utente, IResult> handler)
            {
                a.MapPost(path, async (HttpRequest http) =>
                {
                    var utente = state.Autentica(http);
                    if (utente == null)
                    {
                        http.HttpContext.Response.Headers.WWWAuthenticate = "Basic realm=\"SistemaTS\"";
                        return NonAutorizzato();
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
                    if (r.Operation == null || Dto(r) == null) return Soap.Fault("Body SOAP vuoto");
                    string pin = state.Decrypt(Soap.Child(Dto(r), "pinCodeIn"));
                    if (pin == null || !utente.Pincode.Contains(pin)) return Soap.Fault("Pincode errato");
                    return handler(r, utente);
                });
            }
        }
    }
}
