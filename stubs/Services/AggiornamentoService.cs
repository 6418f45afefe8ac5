// Stand-in for the vendor's update and "Kloud" service that 002 AggiornamentoDordalix calls (WebServiceAggiornamento.asmx,
// ASMX document/literal, namespace http://tempuri.org/) and for the plain downloads the program makes from the vendor's hosts
// (www.dordalix.it/aggiornamento/*.zip, the portal's vedifattura.aspx, bannernews.asp and history.asp). The program reaches
// those literal hosts through the proxy its app.config names (this stand-in), so only the path counts here.
// Payloads are GZip-compressed XmlSerializer forms of a DataSet, as the program writes and reads them.
// What each doctor sends (InviaDati: his tables, billing data) is kept in SERVICES_DATA/aggiornamento/<code>/ and given back
// by AggMediciGruppo / DataUltimaPrescrizioneGruppo / AggMediciAFT; his invoices are kept there too. The prontuario tables and
// the downloads come from the files held beside this file (Aggiornamento/). The licence answer always refuses: the expiry
// date sent in the FATTURE answer is the last day of the previous month.
using System.Data;
using System.Globalization;
using System.IO.Compression;
using System.Xml.Linq;
using System.Xml.Serialization;
using SistStandIn;

namespace AggiornamentoStandIn
{
    public static partial class AggiornamentoService
    {
        static readonly XNamespace Ns = "http://tempuri.org/";
        static readonly CultureInfo It = CultureInfo.InvariantCulture;
        static readonly string Data = Path.Combine(Environment.GetEnvironmentVariable("SERVICES_DATA") ?? AppContext.BaseDirectory, "aggiornamento");
        static readonly string Files = TrovaFiles();

        static string TrovaFiles()
        {
            string env = Environment.GetEnvironmentVariable("AGGIORNAMENTO_FILES");
            if (!string.IsNullOrEmpty(env)) return env;
            for (var d = new DirectoryInfo(AppContext.BaseDirectory); d != null; d = d.Parent)
                if (Directory.Exists(Path.Combine(d.FullName, "Aggiornamento", "tabelle"))) return Path.Combine(d.FullName, "Aggiornamento");
            return Path.Combine(AppContext.BaseDirectory, "Aggiornamento");
        }

        public static void Map(WebApplication app)
        {
            SmtpSink.Start(Path.Combine(Data, "posta"));
            app.MapPost("/gestionale/WebServiceAggiornamento.asmx", async (HttpRequest http) =>
            {
                Soap.Request r;
                try { r = await Soap.Read(http); }
                catch (Exception e) { return Soap.Fault("Messaggio SOAP non valido: " + e.Message); }
                if (r.Operation == null) return Soap.Fault("Body SOAP vuoto");
                lock (typeof(AggiornamentoService))
                {
                    try { return Handle(r); }
                    catch (Exception e) { return Soap.Fault(e.Message); }
                }
            });
            app.MapGet("/aggiornamento/{file}", (string file) => Scarica(file));
            app.MapGet("/vedifattura.aspx", (string ID, string UID) => Fattura(ID, UID));
            app.MapGet("/gestionale/portale.pem", () => Results.Text(PortaleTunnel.Pem(), "application/x-pem-file"));
            // the mail the SMTP sink received, oldest first (what the vendor's operators would read)
            app.MapGet("/gestionale/posta", () => Results.Text(string.Join("\r\n.\r\n", Directory.GetFiles(Path.Combine(Data, "posta"), "*.eml").OrderBy(x => x, StringComparer.Ordinal).Select(File.ReadAllText)), "text/plain; charset=utf-8"));
            app.MapGet("/bannernews.asp", () => Pagina("bannernews.htm"));
            app.MapGet("/history.asp", () => Pagina("history.htm"));
        }

        static IResult Handle(Soap.Request r)
        {
            switch (r.Name)
            {
                case "Aggiornamento":
                    string op = r.Str("Operazione");
                    if (op == "FATTURE") return Risultato(r.Name, Fatture(r.Str("CodiceMedico")));
                    if (op == "AGGIORNAMENTO")
                        return Risultato(r.Name, Tabelle(Int(r.Str("Versioni")), r.Str("AzioneAllineamento")));
                    return Soap.Fault("Operazione non prevista: " + op);
                case "InviaDati":
                    return Soap.Reply(Ns, r.Name, new XElement(Ns + "InviaDatiResult",
                        Ricevi(r.Str("CodiceMedicoGruppo"), Convert.FromBase64String(r.Str("DatiInvio") ?? ""), r.Str("InviaTutto") == "true")));
                case "AggMediciGruppo":
                    // version 1 of the doctor's catalog: the program reloads each table whole (DELETE, then INSERT), so
                    // every row is sent back, not only those changed after DataAgg
                    bool tutto = r.Str("RiceviTutto") == "true" || Int(r.Str("Versioni")) <= 1;
                    string scarico = r.Str("CodiceMedicoScarico"), titolare = r.Str("CodiceMedicoTitolare");
                    if (!Permesso(scarico, titolare)) return Risultato(r.Name, NonPermesso(scarico, titolare));
                    DataSet dati = DatiMedico(scarico, tutto ? DateTime.MinValue : Data_(r.Str("DataAgg")), null);
                    return Risultato(r.Name, scarico == titolare ? ConGruppo(dati, titolare) : dati);
                case "DataUltimaPrescrizioneGruppo":
                    // a doctor who has not allowed the colleague: nothing of his is told (no date, no tax code)
                    return Risultato(r.Name, UltimaPrescrizione(r.Str("CodiceMedicoScarico"), Permesso(r.Str("CodiceMedicoScarico"), r.Str("CodiceMedicoTitolare"))));
                case "AggMediciAFT":
                    if (!Permesso(r.Str("CodiceMedicoAFT"), r.Str("CodiceMedicoTitolareAFT"))) return Risultato(r.Name, NonPermesso(r.Str("CodiceMedicoAFT"), r.Str("CodiceMedicoTitolareAFT")));
                    return Risultato(r.Name, DatiMedico(r.Str("CodiceMedicoAFT"), Data_(r.Str("DataScaricoAFT")), r.Str("CodicePazienteAFT")));
            }
            return Soap.Fault("Operazione non supportata: " + r.Name);
        }

        static IResult Risultato(string op, DataSet ds)
        {
            return Soap.Reply(Ns, op, new XElement(Ns + (op + "Result"), Convert.ToBase64String(Comprimi(ds))));
        }

        // ---- FATTURE: invoices, licence, contract, versions, billing data ----

        static DataSet Fatture(string cod)
        {
            string dir = Cartella(cod);
            var ds = new DataSet("NewDataSet");
            DataTable fatture = Carica(dir, "Fatture");
            if (fatture == null)
            {
                // a new customer: the invoice of the current year's licence, issued today
                fatture = new DataTable("Fatture");
                foreach (string c in new[] { "ID", "UID", "Numero", "Anno", "Data", "Descrizione", "Importo", "Stato", "Pagamento" })
                    fatture.Columns.Add(c);
                fatture.Rows.Add("1", Guid.NewGuid().ToString("N"), "1", DateTime.Today.Year.ToString(), DateTime.Today.ToString("dd/MM/yyyy", It),
                    "Licenza d'uso anno " + DateTime.Today.Year, "250,00", "NUOVA", "");
                Salva(dir, fatture);
            }
            ds.Tables.Add(fatture);
            DataTable fatturazione = Carica(dir, "Fatturazione");
            // tables 1, 2, 4 and 9 carry a value in their name. Contract signed: -1 (True as a number, what frmFatture's
            // "Not ContrattoFirmato" reads), else 0; it counts as signed once the doctor has sent his billing data.
            ds.Tables.Add(new DataTable(fatturazione != null ? "-1" : "0"));
            // the licence has expired: it ran to the end of the previous month
            DateTime scadenza = new DateTime(DateTime.Today.Year, DateTime.Today.Month, 1).AddDays(-1);
            ds.Tables.Add(new DataTable(scadenza.ToString("dd/MM/yyyy", It)));
            var agg = new DataTable("Aggiornamento");
            foreach (string c in new[] { "Programma", "Tabelle", "Componenti", "DataServer" }) agg.Columns.Add(c);
            agg.Rows.Add(PrimaRiga(Path.Combine(Files, "dordalix", "versione.txt")), VersioneTabelle().ToString(),
                PrimaRiga(Path.Combine(Files, "componenti", "componenti.ini")), DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss", It));
            ds.Tables.Add(agg);
            ds.Tables.Add(new DataTable(PrimaRiga(Path.Combine(Files, "versionedb.txt"))));

            var fatt = new DataTable("Fatturazione");
            foreach (string c in new[] { "Nominativo", "CF", "PIVA", "NoPIVA", "Indirizzo", "Cap", "Citta", "Telefono", "Cellulare", "Altro", "Email", "DataAgg", "MedicoGiovane" })
                fatt.Columns.Add(c);
            DateTime cliente = File.GetCreationTime(Path.Combine(dir, "Fatture.xml"));
            // free version for doctors who became customers this year
            string giovane = (cliente.Year == DateTime.Today.Year).ToString();
            if (fatturazione != null && fatturazione.Rows.Count > 0)
            {
                // as sent by the billing data form: Nominativo, Indirizzo, Cap, Citta, CF, PIVA, NoIVA, Studio, Cellulare, Altro, Email
                DataRow f = fatturazione.Rows[0];
                fatt.Rows.Add(f[0], f[4], f[5], f[6], f[1], f[2], f[3], f[7], f[8], f[9], f[10],
                    File.GetLastWriteTime(Path.Combine(dir, "Fatturazione.xml")).ToString("dd/MM/yyyy HH:mm:ss", It), giovane);
            }
            else
                fatt.Rows.Add("", "", "", "False", "", "", "", "", "", "", "", "01/01/2000 00:00:00", giovane);
            ds.Tables.Add(fatt);
            var cfg = new DataTable("CFGruppo");
            cfg.Columns.Add("CF"); cfg.Columns.Add("CodMed");
            ds.Tables.Add(cfg);
            ds.Tables.Add(Manutenzione());
            DataTable comunicazioni = Carica(dir, "Comunicazioni");
            if (comunicazioni == null)
            {
                comunicazioni = new DataTable("Comunicazioni");
                foreach (string c in new[] { "ID", "Data", "CodMed", "Tipo", "Letta", "Mittente", "Oggetto", "Testo" }) comunicazioni.Columns.Add(c);
            }
            ds.Tables.Add(comunicazioni);
            DataTable msdelete = Carica(dir, "MSDelete");
            int cancellate = msdelete == null || !msdelete.Columns.Contains("TABELLA") ? 0
                : msdelete.Rows.Cast<DataRow>().Count(x => string.Equals(x["TABELLA"].ToString(), "Prescrizioni", StringComparison.OrdinalIgnoreCase));
            // written with its sign, so that it never takes the name of table 1 ("0") or table 4 ("1")
            ds.Tables.Add(new DataTable("+" + cancellate));
            return ds;
        }

        static DataTable Manutenzione()
        {
            // rows: whole program, Kloud, program update, tables; maintenance.txt beside the stand-in may switch one on
            // with a line "<row>=<message>"
            var t = new DataTable("Manutenzione");
            t.Columns.Add("Voce"); t.Columns.Add("Attiva"); t.Columns.Add("Messaggio");
            var attive = new Dictionary<string, string>();
            string f = Path.Combine(Files, "manutenzione.txt");
            if (File.Exists(f))
                foreach (string l in File.ReadAllLines(f).Where(x => x.Contains('=')))
                    attive[l.Substring(0, l.IndexOf('=')).Trim()] = l.Substring(l.IndexOf('=') + 1);
            string[] voci = { "Programma", "Kloud", "Aggiornamento programma", "Tabelle" };
            for (int i = 0; i < voci.Length; i++)
                t.Rows.Add(voci[i], attive.ContainsKey(i.ToString()).ToString(), attive.TryGetValue(i.ToString(), out string m) ? m : "");
            return t;
        }

        // ---- AGGIORNAMENTO: prontuario tables ----

        static readonly string[][] Gruppi =
        {
            new[] { "FarmDett", "FarmATC", "FarmPAttivo" },
            new[] { "Prestazioni", "EsamiLab", "EsamiComp", "Visite", "PrestFisicaRiab" },
            new[] { "Parafarmaci" },
        };

        static int VersioneTabelle()
        {
            int v = 1;
            foreach (DataTable t in TabelleProntuario())
                foreach (DataRow r in t.Rows) v = Math.Max(v, (int)r["VersioneRecord"]);
            return v;
        }

        static DataSet Tabelle(int versione, string azione)
        {
            var ds = new DataSet("NewDataSet");
            if (string.IsNullOrEmpty(azione) || azione.Length < 4 || azione == "0000") azione = "1111";
            foreach (DataTable t in TabelleProntuario())
            {
                int gruppo = Array.FindIndex(Gruppi, g => g.Contains(t.TableName, StringComparer.OrdinalIgnoreCase));
                if (gruppo < 0) gruppo = 3;
                if (azione[gruppo] != '1') continue;
                // version 1 = the whole table; otherwise the records changed after the installed version
                DataTable s = t.Clone();
                foreach (DataRow r in t.Rows)
                    if (versione <= 1 ? !(bool)r["RecordCancellato"] : (int)r["VersioneRecord"] > versione) s.ImportRow(r);
                if (s.Rows.Count > 0) ds.Tables.Add(s);
            }
            // the program merges only when more than one table comes; a single table is a message
            if (ds.Tables.Count == 0) return Messaggio("Le tabelle sono già aggiornate alla versione " + VersioneTabelle() + ".");
            if (ds.Tables.Count == 1) ds.Tables.Add(new DataTable("Fine"));
            return ds;
        }

        static DataSet Messaggio(string testo)
        {
            var m = new DataSet("NewDataSet");
            var t = new DataTable("Messaggio");
            t.Columns.Add("Testo");
            t.Rows.Add(testo);
            m.Tables.Add(t);
            return m;
        }

        // Aggiornamento/tabelle/<table>.tsv: a header of name:type (s, i, b; * marks the key) and tab-separated rows,
        // the last two columns VersioneRecord and RecordCancellato
        static List<DataTable> TabelleProntuario()
        {
            var list = new List<DataTable>();
            foreach (string f in Directory.GetFiles(Path.Combine(Files, "tabelle"), "*.tsv").OrderBy(x => x, StringComparer.Ordinal))
            {
                string[] righe = File.ReadAllLines(f).Where(l => l.Length > 0).ToArray();
                var t = new DataTable(Path.GetFileNameWithoutExtension(f));
                var chiavi = new List<DataColumn>();
                foreach (string h in righe[0].Split('\t'))
                {
                    string[] p = h.TrimEnd('*').Split(':');
                    var c = t.Columns.Add(p[0], p[1] == "i" ? typeof(int) : p[1] == "b" ? typeof(bool) : typeof(string));
                    if (h.EndsWith("*")) chiavi.Add(c);
                }
                t.PrimaryKey = chiavi.ToArray();
                foreach (string l in righe.Skip(1))
                {
                    string[] v = l.Split('\t');
                    var r = t.NewRow();
                    for (int i = 0; i < t.Columns.Count; i++)
                        r[i] = i >= v.Length || v[i] == "" ? DBNull.Value
                            : t.Columns[i].DataType == typeof(int) ? int.Parse(v[i]) : t.Columns[i].DataType == typeof(bool) ? v[i] == "1" : v[i];
                    t.Rows.Add(r);
                }
                list.Add(t);
            }
            return list;
        }

        // ---- InviaDati: the doctor's own tables kept per doctor ----

        static string Ricevi(string cod, byte[] dati, bool tutto)
        {
            if (string.IsNullOrEmpty(cod)) return "KO";
            DataSet ds = Decomprimi(dati);
            string dir = Cartella(cod);
            foreach (DataTable t in ds.Tables)
            {
                // the practice's own Fatture table would take the place of the invoices this service issues to the doctor
                if (t.TableName == "Vuota" || t.TableName == "Fatture") continue;
                DataTable e = Carica(dir, t.TableName);
                // a send in steps (InviaTutto) brings one period at a time: each is merged by key like the others;
                // the billing data and the permissions come whole each time
                if (t.TableName == "Fatturazione" || t.TableName == "GruppiPermessi" || e == null || !StesseColonne(e, t))
                    e = t.Copy();
                else if (t.PrimaryKey.Length > 0)
                {
                    try
                    {
                        e.PrimaryKey = t.PrimaryKey.Select(c => e.Columns[c.ColumnName]).ToArray();
                        e.BeginLoadData();
                        foreach (DataRow r in t.Rows) e.LoadDataRow(r.ItemArray, true);
                        e.EndLoadData();
                    }
                    catch (Exception x) { throw new InvalidOperationException(t.TableName + ": " + x.Message); }
                }
                else
                    foreach (DataRow r in t.Rows) e.ImportRow(r);
                e.AcceptChanges();
                Salva(dir, e);
            }
            if (ds.Tables.Contains("MSDelete")) Cancella(dir, ds.Tables["MSDelete"]);
            return "OK";
        }

        static bool StesseColonne(DataTable a, DataTable b)
        {
            return a.Columns.Count == b.Columns.Count && a.Columns.Cast<DataColumn>().Select(c => c.ColumnName).SequenceEqual(b.Columns.Cast<DataColumn>().Select(c => c.ColumnName));
        }

        static readonly string[] Riservate = { "Fatture", "Fatturazione", "Comunicazioni", "KAPPAWEB", "GruppiPermessi" };

        // the tables a doctor sent, rows changed after dal (TIME_UPDATE), of one patient when paziente is given
        static DataSet DatiMedico(string cod, DateTime dal, string paziente)
        {
            string dir = Cartella(cod);
            var ds = new DataSet("NewDataSet");
            foreach (string f in Directory.GetFiles(dir, "*.xml").OrderBy(x => x, StringComparer.Ordinal))
            {
                string nome = Path.GetFileNameWithoutExtension(f);
                if (Riservate.Contains(nome, StringComparer.OrdinalIgnoreCase)) continue;
                DataTable t = Carica(dir, nome), s = t.Clone();
                string colPaz = paziente == null ? null : new[] { "CodicePaz", "CodPaz", "Codice" }.FirstOrDefault(c => t.Columns.Contains(c));
                if (paziente != null && colPaz == null) continue;
                foreach (DataRow r in t.Rows)
                {
                    if (colPaz != null && r[colPaz].ToString() != paziente) continue;
                    if (t.Columns.Contains("TIME_UPDATE") && r["TIME_UPDATE"] is DateTime tu && tu <= dal) continue;
                    s.ImportRow(r);
                }
                ds.Tables.Add(s);
            }
            if (!ds.Tables.Contains("MSDelete"))
            {
                var m = new DataTable("MSDelete");
                foreach (string c in new[] { "TABELLA", "CHIAVE" }) m.Columns.Add(c);
                m.Columns.Add("TIME_UPDATE", typeof(DateTime)); m.Columns.Add("USER_UPDATE");
                ds.Tables.Add(m);
            }
            var server = new DataTable("DataServer");
            server.Columns.Add("Data", typeof(DateTime));
            server.Rows.Add(DateTime.Now);
            ds.Tables.Add(server);
            if (paziente != null && ds.Tables.Cast<DataTable>().All(t => t.Rows.Count == 0 || t.TableName == "DataServer"))
                return Messaggio("Nessun dato del paziente " + paziente + " sul server.");
            return ds;
        }

        static DataSet UltimaPrescrizione(string cod, bool permesso)
        {
            string dir = permesso ? Cartella(cod) : Path.Combine(Data, "-");
            var ds = new DataSet("NewDataSet");
            var d = new DataTable("DataPrescrizione");
            d.Columns.Add("Data");
            DataTable p = Carica(dir, "Prescrizioni");
            DateTime? max = p == null || !p.Columns.Contains("DATA") ? null
                : p.Rows.Cast<DataRow>().Select(r => r["DATA"]).OfType<DateTime>().Select(x => (DateTime?)x).DefaultIfEmpty(null).Max();
            d.Rows.Add(max.HasValue ? max.Value.ToString("dd/MM/yyyy HH:mm:ss", It) : "");
            ds.Tables.Add(d);
            var cfg = new DataTable("CFGruppo");
            cfg.Columns.Add("CF"); cfg.Columns.Add("CodMed");
            DataTable f = Carica(dir, "Fatturazione");
            if (f != null && f.Rows.Count > 0) cfg.Rows.Add(f.Rows[0][4], cod);
            ds.Tables.Add(cfg);
            return ds;
        }

        // ---- downloads ----

        static IResult Scarica(string file)
        {
            file = Path.GetFileName(file);
            string f = Path.Combine(Files, file);
            if (File.Exists(f)) return Results.File(File.ReadAllBytes(f), "application/octet-stream", file);
            string cartella = Path.Combine(Files, Path.GetFileNameWithoutExtension(file));
            if (!file.EndsWith(".zip", StringComparison.OrdinalIgnoreCase) || !Directory.Exists(cartella)) return Results.NotFound();
            var ms = new MemoryStream();
            using (var zip = new ZipArchive(ms, ZipArchiveMode.Create, true))
                foreach (string x in Directory.GetFiles(cartella).OrderBy(x => x, StringComparer.Ordinal))
                    zip.CreateEntryFromFile(x, Path.GetFileName(x));
            return Results.File(ms.ToArray(), "application/zip", file);
        }

        static IResult Fattura(string id, string uid)
        {
            foreach (string d in Directory.Exists(Data) ? Directory.GetDirectories(Data) : new string[0])
            {
                DataTable t = Carica(d, "Fatture");
                if (t != null && t.Rows.Cast<DataRow>().Any(r => r["ID"].ToString() == id && r["UID"].ToString() == uid))
                    return Results.File(File.ReadAllBytes(Path.Combine(Files, "fattura.jpg")), "image/jpeg");
            }
            return Results.NotFound();
        }

        static IResult Pagina(string nome)
        {
            return Results.Text(File.ReadAllText(Path.Combine(Files, nome)), "text/html; charset=utf-8");
        }

        // ---- helpers ----

        static string Cartella(string cod)
        {
            if (string.IsNullOrEmpty(cod) || cod.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0 || cod.Contains(".."))
                throw new InvalidOperationException("Codice medico non valido");
            string d = Path.Combine(Data, cod);
            Directory.CreateDirectory(d);
            return d;
        }

        static DataTable Carica(string dir, string nome)
        {
            string f = Path.Combine(dir, nome + ".xml");
            if (!File.Exists(f)) return null;
            var t = new DataTable();
            t.ReadXml(f);
            // rows read back are unchanged rows (LoadDataRow matches a key against the rows' original values)
            t.AcceptChanges();
            return t;
        }

        static void Salva(string dir, DataTable t)
        {
            t.WriteXml(Path.Combine(dir, t.TableName + ".xml"), XmlWriteMode.WriteSchema);
        }

        static string PrimaRiga(string f)
        {
            return File.Exists(f) ? File.ReadLines(f).FirstOrDefault()?.Trim() ?? "" : "";
        }

        static int Int(string s) { return int.TryParse(s, out int v) ? v : 0; }

        static DateTime Data_(string s)
        {
            return DateTime.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.RoundtripKind, out DateTime d) ? d : DateTime.MinValue;
        }

        static byte[] Comprimi(DataSet ds)
        {
            var xml = new MemoryStream();
            new XmlSerializer(typeof(DataSet)).Serialize(xml, ds);
            // column types outside the XML Schema ones (Guid) are named with their assembly: the client's is mscorlib
            string testo = System.Text.Encoding.UTF8.GetString(xml.ToArray())
                .Replace(typeof(Guid).Assembly.FullName, "mscorlib, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b77a5c561934e089");
            var ms = new MemoryStream();
            using (var gz = new GZipStream(ms, CompressionMode.Compress, true))
            {
                byte[] b = System.Text.Encoding.UTF8.GetBytes(testo);
                gz.Write(b, 0, b.Length);
            }
            return ms.ToArray();
        }

        static DataSet Decomprimi(byte[] dati)
        {
            using var gz = new GZipStream(new MemoryStream(dati), CompressionMode.Decompress);
            return (DataSet)new XmlSerializer(typeof(DataSet)).Deserialize(gz);
        }
    }
}
