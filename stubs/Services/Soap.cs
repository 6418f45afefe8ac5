// Stand-in for the regional SIST web services: SOAP 1.1 envelope reading and writing shared by the services.
// Replies follow the DataContractSerializer rules the client uses: members of a type in ordinal order,
// collection items in list order, everything in the service's namespace.
using System.Xml.Linq;

namespace SistStandIn
{
    public static class Soap
    {
        public static readonly XNamespace Env = "http://schemas.xmlsoap.org/soap/envelope/";
        public const string Ns = "www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/";
        public const string FseNs = "http://www.sist.telbelia.it/Schemas/PDD_SIST/SCATEL/FSE/";

        public sealed class Request
        {
            public XElement Header;
            public XElement Operation;
            public string Name { get { return Operation.Name.LocalName; } }

            public XElement El(string name)
            {
                return Operation.Elements().FirstOrDefault(e => e.Name.LocalName == name);
            }

            public string Str(string name)
            {
                return Text(El(name));
            }

            /// <summary>Values of the SAML attributes sent in the header (applicative assertion).</summary>
            public string Saml(string attributeName)
            {
                if (Header == null) return null;
                var a = Header.Descendants().Where(e => e.Name.LocalName == "Attribute" && (string)e.Attributes().FirstOrDefault(x => x.Name.LocalName == "Name") == attributeName).LastOrDefault();
                return a == null ? null : a.Elements().Select(v => v.Value).FirstOrDefault();
            }
        }

        public static string Text(XElement e)
        {
            if (e == null) return null;
            var nil = e.Attributes().FirstOrDefault(a => a.Name.LocalName == "nil");
            if (nil != null && nil.Value == "true") return null;
            return e.Value;
        }

        public static string Child(XElement e, string name)
        {
            return e == null ? null : Text(e.Elements().FirstOrDefault(c => c.Name.LocalName == name));
        }

        public static async Task<Request> Read(HttpRequest http)
        {
            using var reader = new StreamReader(http.Body);
            string text = await reader.ReadToEndAsync();
            string log = Environment.GetEnvironmentVariable("SIST_LOG");
            if (!string.IsNullOrEmpty(log))
                File.AppendAllText(log, http.Path + "\n" + text + "\n\n");
            var doc = XDocument.Parse(text);
            var envelope = doc.Root;
            var body = envelope.Elements().FirstOrDefault(e => e.Name.LocalName == "Body");
            return new Request
            {
                Header = envelope.Elements().FirstOrDefault(e => e.Name.LocalName == "Header"),
                Operation = body?.Elements().FirstOrDefault()
            };
        }

        /// <summary>A data-contract object: its members sorted as the serializer expects them, nulls left out.</summary>
        public static XElement Obj(XNamespace ns, string name, params XElement[] members)
        {
            return new XElement(ns + name, members.Where(m => m != null).OrderBy(m => m.Name.LocalName, StringComparer.Ordinal));
        }

        public static XElement Val(XNamespace ns, string name, string value)
        {
            return value == null ? null : new XElement(ns + name, value);
        }

        public static XElement List(XNamespace ns, string name, IEnumerable<XElement> items)
        {
            return new XElement(ns + name, items);
        }

        public static IResult Reply(XNamespace ns, string operation, params XElement[] parts)
        {
            var env = new XElement(Env + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Env),
                new XElement(Env + "Body", new XElement(ns + (operation + "Response"), parts.Where(p => p != null))));
            return Results.Text(env.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8");
        }

        public static IResult Fault(string message)
        {
            var env = new XElement(Env + "Envelope", new XAttribute(XNamespace.Xmlns + "s", Env),
                new XElement(Env + "Body", new XElement(Env + "Fault",
                    new XElement("faultcode", "s:Client"), new XElement("faultstring", message))));
            return Results.Text(env.ToString(SaveOptions.DisableFormatting), "text/xml; charset=utf-8", statusCode: 500);
        }

        public static bool IsCodiceFiscale(string cf)
        {
            // Any 16 letters or digits pass; the letter and digit positions and the final check
            // character of a real codice fiscale are not verified.
            return cf != null && cf.Length == 16 && cf.All(char.IsLetterOrDigit);
        }
    }

    public static class SistEndpoints
    {
        public static void MapSist(this IEndpointRouteBuilder app)
        {
            var state = new SistState();
            Map(app, "/sist/AAA", r => AaaService.Handle(r, state));
            Map(app, "/sist/AAGC", r => AagcService.Handle(r, state));
            Map(app, "/sist/CVP", r => CvpService.Handle(r, state));
            Map(app, "/sist/GestoreConsenso", r => GestoreConsensoService.Handle(r, state));
            Map(app, "/sist/Document", r => DocumentService.Handle(r, state));
        }

        private static void Map(IEndpointRouteBuilder app, string path, Func<Soap.Request, IResult> handler)
        {
            app.MapPost(path, async (HttpRequest http) =>
            {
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
                lock (typeof(SistEndpoints))
                {
                    return handler(r);
                }
            });
        }
    }
}
