// Stand-in for the SIST GestoreConsenso service (ServiceReference4): the patient's FSE information notice,
// consents (feeding, consultation, previous documents) and the blind status of a document.
using System.Xml.Linq;

namespace SistStandIn
{
    public static class GestoreConsensoService
    {
        private static readonly XNamespace ns = Soap.FseNs;

        public static IResult Handle(Soap.Request r, SistState state)
        {
            string paziente = r.Str("patientId");
            if (string.IsNullOrEmpty(paziente))
                return Soap.Fault("Assistito non indicato");
            var c = state.ConsensiDi(paziente);
            switch (r.Name)
            {
                case "getAgreements":
                    return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return",
                        Soap.Val(ns, "isInformativaAccettata", c.Informativa),
                        Soap.List(ns, "consensoList", c.Lista.Select(x => Soap.Obj(ns, "Consenso",
                            Soap.Val(ns, "date", x.Date), Soap.Val(ns, "id", x.Id), Soap.Val(ns, "name", x.Name), Soap.Val(ns, "value", x.Value))))));
                case "setAgreements":
                    {
                        XElement a = r.El("agreements");
                        string informativa = Soap.Child(a, "isInformativaAccettata") ?? c.Informativa;
                        var nuovi = a?.Elements().FirstOrDefault(e => e.Name.LocalName == "consensoList")?.Elements().ToList() ?? new List<XElement>();
                        // Consents can be given only once the information notice is accepted.
                        if (informativa != "true" && nuovi.Any(n => Soap.Child(n, "value") == "true"))
                            return Soap.Reply(ns, r.Name, new XElement(ns + "return", "false"));
                        c.Informativa = informativa;
                        foreach (var n in nuovi)
                        {
                            string id = Soap.Child(n, "id"), name = Soap.Child(n, "name");
                            int i = c.Lista.FindIndex(x => x.Id == id || x.Name == name);
                            var valore = (id ?? c.Lista[i].Id, name ?? c.Lista[i].Name, Soap.Child(n, "value"), Soap.Child(n, "date"));
                            if (i < 0) c.Lista.Add(valore); else c.Lista[i] = valore;
                        }
                        return Soap.Reply(ns, r.Name, new XElement(ns + "return", "true"));
                    }
                case "setDisclosure":
                    c.Informativa = Bool(r.Str("value")) ? "true" : "false";
                    return Soap.Reply(ns, r.Name, new XElement(ns + "return", "true"));
                case "setPreviousAgreement":
                    {
                        if (c.Informativa != "true")
                            return Soap.Reply(ns, r.Name, new XElement(ns + "return", "false"));
                        int i = c.Lista.FindIndex(x => x.Name == "Pregresso");
                        c.Lista[i] = (c.Lista[i].Id, c.Lista[i].Name, Bool(r.Str("value")) ? "true" : "false", DateTime.Now.ToString("yyyy-MM-ddTHH:mm:sszzz"));
                        return Soap.Reply(ns, r.Name, new XElement(ns + "return", "true"));
                    }
                case "getDocumentBlindStatus":
                    {
                        string id = Soap.Child(r.El("documentURI"), "documentID");
                        if (id == null || !state.Documenti.TryGetValue(id, out var d) || !string.Equals(d.CfPaziente, paziente, StringComparison.OrdinalIgnoreCase))
                            return Soap.Fault("Documento " + id + " non trovato per l'assistito " + paziente);
                        return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return", Soap.Val(ns, "documentID", d.Id), Soap.Val(ns, "status", d.Oscurato ? "oscurato" : "visibile")));
                    }
                default:
                    return Soap.Fault("Operazione non supportata: " + r.Name);
            }
        }

        private static bool Bool(string s)
        {
            return (s ?? "").Trim().ToLowerInvariant() == "true";
        }
    }
}
