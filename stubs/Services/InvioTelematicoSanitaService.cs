// Stand-in for the Sistema TS batch upload of paper prescriptions (004 wsInvioTelematico, invioTelematicoSanita,
// namespace urn:attachment.ws.it, operation inviaFileSanita): the request is SOAP with attachments (multipart/related,
// the SOAP envelope as root part, the zip as the other part). The zip's XML (RicetteMIR: Testata with the encrypted
// PIN, then RicettaI = issued prescriptions and RicettaC = cancellations of earlier ones) is read; a file that can be
// read is accepted with a 23-digit SAC protocol (codiceEsito 000) and each prescription is checked, its errors kept for
// the "stato invii" services; an upload without attachment, with a broken zip, XML that is not a RicetteMIR batch or a
// wrong PIN is refused with its own error code. The uploads are kept in SERVICES_DATA/sistemats-invii.json;
// InvioTelematicoSanitaService.Invii gives them to SistemaTsState.Invii (stato invii sintetico and completo).
using System.Globalization;
using System.IO.Compression;
using System.Text;
using System.Text.Json;
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class InvioTelematicoSanitaService
    {
        public class RicettaInviata
        {
            public string Codice { get; set; }
            public string CfAssistito { get; set; }
            /// <summary>True for a cancellation (RicettaC) of a prescription sent earlier.</summary>
            public bool Annullamento { get; set; }
            /// <summary>Set on an issued prescription when a later upload cancels it.</summary>
            public bool Annullata { get; set; }
            public List<string[]> Errori { get; set; } = new List<string[]>();
        }

        public class Caricamento
        {
            public string Protocollo { get; set; }
            public string Medico { get; set; }
            public DateTime Data { get; set; }
            public string NomeFile { get; set; }
            public List<RicettaInviata> Ricette { get; set; } = new List<RicettaInviata>();
        }

        private static readonly object Lock = new object();
        private static readonly string File_ = Path.Combine(SistemaTsState.Data, "sistemats-invii.json");
        private static List<Caricamento> caricamenti;

        /// <summary>The uploads accepted (read back from the file on first use).</summary>
        public static List<Caricamento> Caricamenti
        {
            get
            {
                lock (Lock)
                {
                    if (caricamenti == null)
                        caricamenti = File.Exists(File_) ? JsonSerializer.Deserialize<List<Caricamento>>(File.ReadAllText(File_)) : new List<Caricamento>();
                    return caricamenti;
                }
            }
        }

        /// <summary>The user's uploads received in [da, a], in the form the stato invii services list.</summary>
        public static List<SistemaTsState.Invio> Invii(SistemaTsState.Utente u, DateTime da, DateTime a)
        {
            lock (Lock)
            {
                var lista = new List<SistemaTsState.Invio>();
                foreach (var c in Caricamenti.Where(c => c.Medico == u.CodIdentificativo && c.Data.Date >= da.Date && c.Data.Date <= a.Date))
                {
                    var invio = new SistemaTsState.Invio { ProtocolloSac = c.Protocollo, DataInvio = c.Data };
                    foreach (var r in c.Ricette)
                    {
                        var ricetta = new SistemaTsState.Ricetta { CodRicetta = r.Codice, CfAssistito = r.CfAssistito };
                        ricetta.Errori.AddRange(r.Errori.Select(e => (e[0], e[1])));
                        invio.Ricette.Add(ricetta);
                    }
                    lista.Add(invio);
                }
                return lista;
            }
        }

        public static void MapInvioTelematicoSanita(this IEndpointRouteBuilder app)
        {
            var state = new SistemaTsState();
            app.MapPost("/sistemats/InvioTelematicoSanita", async (HttpRequest http) =>
            {
                var utente = state.Autentica(http);
                if (utente == null)
                {
                    http.HttpContext.Response.Headers.WWWAuthenticate = "Basic realm=\"SistemaTS\"";
                    return SoapTs.NonAutorizzato();
                }
                var body = new MemoryStream();
                await http.Body.CopyToAsync(body);
                var parti = Parti(body.ToArray(), http.ContentType);
                XElement envelope;
                try
                {
                    envelope = XDocument.Parse(Testo(parti.Count > 0 ? parti[0].Body : body.ToArray())).Root;
                }
                catch (Exception e)
                {
                    return Soap.Fault("Messaggio SOAP non valido: " + e.Message);
                }
                var contenuto = envelope.Elements().FirstOrDefault(e => e.Name.LocalName == "Body");
                string nomeFile = contenuto?.Descendants().FirstOrDefault(e => e.Name.LocalName == "nomeFileAllegato")?.Value;
                lock (Lock)
                {
                    _ = Caricamenti;
                    return Ricevuta(Carica(parti.Skip(1).Select(p => p.Body).FirstOrDefault(), nomeFile, utente, state));
                }
            });
        }

        private sealed class Esito
        {
            public string Codice, Descrizione, Protocollo, Data, NomeFile, Dimensione;
        }

        private static Esito Carica(byte[] zip, string nomeFile, SistemaTsState.Utente u, SistemaTsState state)
        {
            var esito = new Esito { NomeFile = nomeFile, Dimensione = zip == null ? "0" : zip.Length.ToString(CultureInfo.InvariantCulture) };
            if (zip == null || zip.Length == 0)
            {
                esito.Codice = "001";
                esito.Descrizione = "File allegato mancante";
                return esito;
            }
            XElement radice;
            try
            {
                using var archivio = new ZipArchive(new MemoryStream(zip), ZipArchiveMode.Read);
                var voce = archivio.Entries.FirstOrDefault(e => e.Name.EndsWith(".xml", StringComparison.OrdinalIgnoreCase)) ?? archivio.Entries.First();
                using var s = voce.Open();
                var xml = new MemoryStream();
                s.CopyTo(xml);
                try
                {
                    radice = XDocument.Parse(Testo(xml.ToArray())).Root;
                }
                catch (Exception)
                {
                    radice = null;
                }
            }
            catch (Exception)
            {
                esito.Codice = "002";
                esito.Descrizione = "Il file allegato non e' un archivio zip valido";
                return esito;
            }
            if (radice == null || radice.Name.LocalName != "RicetteMIR" || El(radice, "Testata") == null)
            {
                esito.Codice = "003";
                esito.Descrizione = "Il file non contiene una fornitura RicetteMIR valida";
                return esito;
            }
            var testata = El(radice, "Testata");
            if (Val(testata, "TipoInvio") != "RPS")
            {
                esito.Codice = "003";
                esito.Descrizione = "Tipo di invio non valido: " + Val(testata, "TipoInvio");
                return esito;
            }
            string pin = state.Decrypt(Val(testata, "PinCode"));
            if (pin == null || !u.Pincode.Contains(pin))
            {
                esito.Codice = "004";
                esito.Descrizione = "Pincode errato";
                return esito;
            }

            var c = new Caricamento { Protocollo = NuovoProtocollo(), Medico = u.CodIdentificativo, Data = DateTime.Now, NomeFile = nomeFile };
            foreach (var e in radice.Elements())
            {
                if (e.Name.LocalName == "RicettaI") c.Ricette.Add(Emessa(e, u, state));
                else if (e.Name.LocalName == "RicettaC") c.Ricette.Add(Annullamento(e, u));
            }
            caricamenti.Add(c);
            File.WriteAllText(File_, JsonSerializer.Serialize(caricamenti, new JsonSerializerOptions { WriteIndented = true }));
            esito.Codice = "000";
            esito.Descrizione = "Fornitura accolta: " + c.Ricette.Count + " ricette";
            esito.Protocollo = c.Protocollo;
            esito.Data = c.Data.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture);
            return esito;
        }

        /// <summary>23 digits: the time of receipt (yyyyMMddHHmmss) and a 9-digit progressive.</summary>
        private static string NuovoProtocollo()
        {
            return DateTime.Now.ToString("yyyyMMddHHmmss", CultureInfo.InvariantCulture) + (caricamenti.Count + 1).ToString("D9", CultureInfo.InvariantCulture);
        }

        private static bool Cifre(string s, int lunghezza)
        {
            return s != null && s.Length == lunghezza && s.All(char.IsDigit);
        }

        /// <summary>An issued prescription, with the errors the SAC finds in it.</summary>
        private static RicettaInviata Emessa(XElement e, SistemaTsState.Utente u, SistemaTsState state)
        {
            string bar1 = Val(e, "Bar1"), bar2 = Val(e, "Bar2");
            var r = new RicettaInviata { Codice = bar1 + bar2, CfAssistito = state.Decrypt(Val(e, "CodiceAss")) };
            if (!Cifre(bar1, 5) || !Cifre(bar2, 10))
                r.Errori.Add(new[] { "1001", "Codice ricetta non valido: " + r.Codice });
            if (!string.Equals(Val(e, "Ricetta2"), u.CodIdentificativo, StringComparison.OrdinalIgnoreCase))
                r.Errori.Add(new[] { "1003", "Codice fiscale del medico non corrispondente all'utente" });
            if (!DateTime.TryParseExact(Val(e, "DataCompilazione") ?? "", "yyyy-MM-dd", CultureInfo.InvariantCulture, DateTimeStyles.None, out _))
                r.Errori.Add(new[] { "1002", "Data di compilazione non valida" });
            if (caricamenti.Any(c => c.Medico == u.CodIdentificativo && c.Ricette.Any(x => !x.Annullamento && !x.Annullata && x.Errori.Count == 0 && x.Codice == r.Codice)))
                r.Errori.Add(new[] { "1004", "Ricetta gia' inviata" });
            if (!Soap.IsCodiceFiscale(r.CfAssistito))
                r.Errori.Add(new[] { "2001", "Codice fiscale assistito non valido" });
            var righe = e.Elements().Where(x => x.Name.LocalName == "Prescrizione").ToList();
            if (righe.Count == 0)
                r.Errori.Add(new[] { "3001", "Nessun farmaco o prestazione prescritta" });
            else if (righe.Any(x => string.IsNullOrEmpty(Val(x, "CodProdPrest")) && string.IsNullOrEmpty(Val(x, "DescrProdPrest"))))
                r.Errori.Add(new[] { "3002", "Farmaco o prestazione senza codice e senza descrizione" });
            return r;
        }

        /// <summary>A cancellation: the prescription must be in the user's upload with that protocol, and not cancelled yet.</summary>
        private static RicettaInviata Annullamento(XElement e, SistemaTsState.Utente u)
        {
            var r = new RicettaInviata { Codice = Val(e, "Bar1") + Val(e, "Bar2"), Annullamento = true };
            string protocollo = Val(e, "ProtocolloSAC");
            var originale = caricamenti.Where(c => c.Protocollo == protocollo && c.Medico == u.CodIdentificativo)
                .SelectMany(c => c.Ricette).FirstOrDefault(x => !x.Annullamento && x.Codice == r.Codice);
            if (originale == null)
                r.Errori.Add(new[] { "4001", "Ricetta da annullare non trovata nell'invio " + protocollo });
            else if (originale.Annullata)
                r.Errori.Add(new[] { "4002", "Ricetta gia' annullata" });
            else
            {
                originale.Annullata = true;
                r.CfAssistito = originale.CfAssistito;
            }
            return r;
        }

        private static XElement El(XElement e, string name)
        {
            return e.Elements().FirstOrDefault(x => x.Name.LocalName == name);
        }

        private static string Val(XElement e, string name)
        {
            return El(e, name)?.Value;
        }

        /// <summary>Text of an XML document, without the byte order mark the program's writers put in front.</summary>
        private static string Testo(byte[] bytes)
        {
            using var reader = new StreamReader(new MemoryStream(bytes), Encoding.UTF8, true);
            return reader.ReadToEnd().TrimStart('\uFEFF');
        }

        private static IResult Ricevuta(Esito e)
        {
            var ricevuta = new XElement("ricevuta",
                SoapTs.Val("protocolloSAC", e.Protocollo),
                SoapTs.Val("dataAccoglienza", e.Data),
                SoapTs.Val("nomeFileAllegato", e.NomeFile),
                SoapTs.Val("dimensioneFileAllegato", e.Dimensione),
                new XElement("codiceEsito", e.Codice),
                new XElement("descrizioneEsito", e.Descrizione));
            var env = new XElement(Soap.Env + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Soap.Env), new XElement(Soap.Env + "Body", ricevuta));
            return Results.Text(env.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8");
        }

        private sealed class Parte
        {
            public string ContentId;
            public byte[] Body;
        }

        /// <summary>The parts of a multipart/related body, root part (Content-ID = start, else the first) first; none for another body.</summary>
        private static List<Parte> Parti(byte[] body, string contentType)
        {
            var parti = new List<Parte>();
            if (contentType == null || !contentType.TrimStart().StartsWith("multipart/", StringComparison.OrdinalIgnoreCase)) return parti;
            string boundary = Parametro(contentType, "boundary"), start = Parametro(contentType, "start");
            if (string.IsNullOrEmpty(boundary)) return parti;
            byte[] delim = Encoding.ASCII.GetBytes("--" + boundary);
            int pos = IndexOf(body, delim, 0);
            while (pos >= 0)
            {
                int inizio = pos + delim.Length;
                if (inizio + 1 < body.Length && body[inizio] == '-' && body[inizio + 1] == '-') break;
                int prossimo = IndexOf(body, delim, inizio);
                if (prossimo < 0) break;
                int fineIntestazioni = IndexOf(body, Encoding.ASCII.GetBytes("\r\n\r\n"), inizio);
                if (fineIntestazioni < 0 || fineIntestazioni > prossimo) break;
                var parte = new Parte();
                foreach (string riga in Encoding.ASCII.GetString(body, inizio, fineIntestazioni - inizio).Split("\r\n", StringSplitOptions.RemoveEmptyEntries))
                {
                    int dp = riga.IndexOf(':');
                    if (dp > 0 && riga.Substring(0, dp).Trim().Equals("Content-ID", StringComparison.OrdinalIgnoreCase))
                        parte.ContentId = riga.Substring(dp + 1).Trim();
                }
                int dati = fineIntestazioni + 4, fine = prossimo;
                if (fine - 2 >= dati && body[fine - 2] == '\r' && body[fine - 1] == '\n') fine -= 2;
                parte.Body = body.AsSpan(dati, fine - dati).ToArray();
                parti.Add(parte);
                pos = prossimo;
            }
            var radice = parti.FirstOrDefault(p => start != null && p.ContentId == start);
            if (radice != null)
            {
                parti.Remove(radice);
                parti.Insert(0, radice);
            }
            return parti;
        }

        private static string Parametro(string contentType, string nome)
        {
            foreach (string pezzo in contentType.Split(';'))
            {
                var kv = pezzo.Split('=', 2);
                if (kv.Length == 2 && kv[0].Trim().Equals(nome, StringComparison.OrdinalIgnoreCase)) return kv[1].Trim().Trim('"');
            }
            return null;
        }

        private static int IndexOf(byte[] data, byte[] pattern, int from)
        {
            int i = data.AsSpan(from).IndexOf(pattern);
            return i < 0 ? -1 : i + from;
        }
    }
}
