// Stand-in for the FarmaStampati leaflet service that 002 AggiornamentoDordalix (FST mode) downloads from
// (ws1/ds1.servizi.farmastampati.it, reached through the proxy the program's app.config names, so only the path counts):
// FS_GetDataSet.aspx gives the archive of the leaflets (FS_Archivio.zip holding FS_Archivio.xml, one Record per package),
// FS_GetToken.aspx a token for the user, FS_GetDocument.aspx?Doc=<FOGLIETTO_VAR>&Token=<token> the leaflet as <Doc>.zip
// holding <Doc>.pdf. The archive and the leaflets are the files held beside this file (FarmaStampati/FS_Archivio.xml,
// FarmaStampati/fogli/<Doc>.pdf). Username and Password must be given; a token lasts one hour.
using System.IO.Compression;
using System.Xml.Linq;

namespace AggiornamentoStandIn
{
    public static class FarmaStampatiService
    {
        static readonly string Files = TrovaFiles();
        static readonly Dictionary<string, DateTime> Tokens = new Dictionary<string, DateTime>();

        static string TrovaFiles()
        {
            for (var d = new DirectoryInfo(AppContext.BaseDirectory); d != null; d = d.Parent)
                if (File.Exists(Path.Combine(d.FullName, "FarmaStampati", "FS_Archivio.xml"))) return Path.Combine(d.FullName, "FarmaStampati");
            return Path.Combine(AppContext.BaseDirectory, "FarmaStampati");
        }

        public static void Map(WebApplication app)
        {
            app.MapGet("/Servizi/FS_GetDataSet.aspx", (string Username, string Password) =>
            {
                if (!Credenziali(Username, Password)) return Results.Unauthorized();
                return Results.File(Zip("FS_Archivio.xml", File.ReadAllBytes(Path.Combine(Files, "FS_Archivio.xml"))), "application/zip", "FS_Archivio.zip");
            });
            app.MapGet("/Servizi/FS_GetToken.aspx", (string Username, string Password) =>
            {
                if (!Credenziali(Username, Password)) return Results.Unauthorized();
                string t = Guid.NewGuid().ToString("N");
                lock (Tokens) Tokens[t] = DateTime.Now.AddHours(1);
                return Results.Text(t, "text/plain");
            });
            app.MapGet("/Servizi/FS_GetDocument.aspx", (string Doc, [Microsoft.AspNetCore.Mvc.FromQuery(Name = "Token")] string token) => Documento(Doc, token));
        }

        static IResult Documento(string doc, string token)
        {
            lock (Tokens)
                if (token == null || !Tokens.TryGetValue(token, out DateTime scade) || scade < DateTime.Now) return Results.StatusCode(403);
            if (string.IsNullOrEmpty(doc) || doc.IndexOfAny(Path.GetInvalidFileNameChars()) >= 0) return Results.NotFound();
            // only the leaflets the archive lists
            bool elencato = XElement.Load(Path.Combine(Files, "FS_Archivio.xml")).Elements("Record").Any(r => (string)r.Element("FOGLIETTO_VAR") == doc || (string)r.Element("FOGLIETTO") == doc);
            string f = Path.Combine(Files, "fogli", doc + ".pdf");
            if (!elencato || !File.Exists(f)) return Results.NotFound();
            return Results.File(Zip(doc + ".pdf", File.ReadAllBytes(f)), "application/zip", doc + ".zip");
        }

        static bool Credenziali(string user, string pwd)
        {
            return !string.IsNullOrEmpty(user) && !string.IsNullOrEmpty(pwd);
        }

        static byte[] Zip(string nome, byte[] contenuto)
        {
            var ms = new MemoryStream();
            using (var zip = new ZipArchive(ms, ZipArchiveMode.Create, true))
            using (var s = zip.CreateEntry(nome).Open())
                s.Write(contenuto, 0, contenuto.Length);
            return ms.ToArray();
        }
    }
}
