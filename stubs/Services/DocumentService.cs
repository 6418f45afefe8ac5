// Stand-in for the SIST FSE Document service (ServiceReference5): documents added to the patient's
// health record (FSE), updated (e.g. deprecated), queried and retrieved back.
using System.Globalization;
using System.Security.Cryptography.Pkcs;
using System.Xml.Linq;

namespace SistStandIn
{
    public static class DocumentService
    {
        private static readonly XNamespace ns = Soap.FseNs;
        private static readonly XNamespace V3 = "urn:hl7-org:v3";

        public static IResult Handle(Soap.Request r, SistState state)
        {
            switch (r.Name)
            {
                case "addDocument":
                    {
                        XElement doc = r.El("document");
                        byte[] contenuto = Bytes(Soap.Child(doc, "document"));
                        if (contenuto == null || contenuto.Length == 0)
                            return Soap.Fault("Documento vuoto");
                        XDocument cda = Cda(contenuto);
                        string paziente = r.Saml("urn:oasis:names:tc:xacml:1.0:resource:resource-id")
                            ?? (string)cda?.Root?.Descendants(V3 + "patientRole").FirstOrDefault()?.Element(V3 + "id")?.Attribute("extension");
                        if (string.IsNullOrEmpty(paziente))
                            return Soap.Fault("Assistito del documento non indicato");
                        state.UltimoDocumento++;
                        var d = new SistState.Documento
                        {
                            Id = "DOC" + state.UltimoDocumento.ToString("D8"),
                            Nodo = state.Regione,
                            CfPaziente = paziente,
                            CfAutore = r.Saml("urn:oasis:names:tc:xacml:1.0:subject:subject-id"),
                            Nome = Soap.Child(doc, "documentName"),
                            Stato = Soap.Child(doc, "status") ?? "Approved",
                            Tipo = r.Saml("urn:oasis:names:tc:xspa:1.0:resource:hl7:type") ?? (string)cda?.Root?.Element(V3 + "code")?.Attribute("code"),
                            Creato = DateTime.Now.ToString("yyyy-MM-ddTHH:mm:ss", CultureInfo.InvariantCulture),
                            Oscurato = r.Saml("urn:oasis:names:tc:xspa:1.0:resource:patient:hl7:confidentiality-code") == "true",
                            Contenuto = contenuto
                        };
                        state.Documenti[d.Id] = d;
                        return Soap.Reply(ns, r.Name, Uri("return", d));
                    }
                case "updateDocument":
                    {
                        string id = Soap.Child(r.El("documentURI"), "documentID");
                        if (id == null || !state.Documenti.TryGetValue(id, out var d))
                            return Soap.Fault("Documento " + id + " inesistente");
                        XElement doc = r.El("document");
                        byte[] contenuto = Bytes(Soap.Child(doc, "document"));
                        if (contenuto != null && contenuto.Length > 0) d.Contenuto = contenuto;
                        d.Nome = Soap.Child(doc, "documentName") ?? d.Nome;
                        d.Stato = Soap.Child(doc, "status") ?? d.Stato;
                        return Soap.Reply(ns, r.Name, Uri("documentURI", d));
                    }
                case "retrieveDocument":
                    {
                        string id = Soap.Child(r.El("documentURI"), "documentID");
                        if (id == null || !state.Documenti.TryGetValue(id, out var d))
                            return Soap.Fault("Documento " + id + " inesistente");
                        return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return",
                            Soap.Val(ns, "document", Convert.ToBase64String(d.Contenuto)),
                            Soap.Val(ns, "documentName", d.Nome),
                            Soap.Val(ns, "status", d.Stato)));
                    }
                case "queryDocument":
                    {
                        XElement q = r.El("query");
                        string paziente = Soap.Child(q?.Elements().FirstOrDefault(e => e.Name.LocalName == "patientId"), "extension");
                        DateTime? dal = Quando(Soap.Child(q, "dateFrom")), al = Quando(Soap.Child(q, "dateTo"));
                        var tipi = q?.Elements().FirstOrDefault(e => e.Name.LocalName == "documentTypes")?.Elements().Select(e => e.Value).ToList();
                        var trovati = state.Documenti.Values.Where(d =>
                            string.Equals(d.CfPaziente, paziente, StringComparison.OrdinalIgnoreCase)
                            && (tipi == null || tipi.Count == 0 || tipi.Contains(d.Tipo))
                            && (!dal.HasValue || DateTime.Parse(d.Creato, CultureInfo.InvariantCulture) >= dal)
                            && (!al.HasValue || DateTime.Parse(d.Creato, CultureInfo.InvariantCulture) < al));
                        return Soap.Reply(ns, r.Name, Soap.List(ns, "return", trovati.Select(d => Soap.Obj(ns, "documentInfo",
                            Soap.Val(ns, "author", d.CfAutore),
                            Soap.Val(ns, "creationTime", d.Creato),
                            Soap.Val(ns, "documentName", d.Nome),
                            Soap.Val(ns, "documentType", d.Tipo),
                            Uri("documentURI", d),
                            Soap.Val(ns, "status", d.Stato)))));
                    }
                default:
                    return Soap.Fault("Operazione non supportata: " + r.Name);
            }
        }

        private static XElement Uri(string name, SistState.Documento d)
        {
            return Soap.Obj(ns, name, Soap.Val(ns, "documentID", d.Id), Soap.Val(ns, "regionalNode", d.Nodo));
        }

        private static byte[] Bytes(string base64)
        {
            try { return base64 == null ? null : Convert.FromBase64String(base64); } catch (FormatException) { return null; }
        }

        private static DateTime? Quando(string s)
        {
            if (string.IsNullOrEmpty(s)) return null;
            return DateTimeOffset.TryParse(s, CultureInfo.InvariantCulture, DateTimeStyles.None, out var d) ? d.LocalDateTime : (DateTime?)null;
        }

        /// <summary>The CDA inside a signed (p7m) or plain document, when it is one.</summary>
        private static XDocument Cda(byte[] contenuto)
        {
            try
            {
                var cms = new SignedCms();
                cms.Decode(contenuto);
                contenuto = cms.ContentInfo.Content;
            }
            catch (Exception)
            {
            }
            try { return XDocument.Load(new MemoryStream(contenuto)); } catch (Exception) { return null; }
        }
    }
}
