// Stand-in for the SIST AAA service (ServiceReference1): the operator's roles and structures.
using System.Xml.Linq;

namespace SistStandIn
{
    public static class AaaService
    {
        public static IResult Handle(Soap.Request r, SistState state)
        {
            XNamespace ns = Soap.Ns;
            if (r.Name != "getRuoliStruttureOperatore")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            string cf = r.Str("codFiscaleOperatore");
            if (!Soap.IsCodiceFiscale(cf))
                return Soap.Fault("Codice fiscale operatore non valido: " + cf);
            // Every operator with a well-formed tax code is a general practitioner of the configured ASL.
            var incarico = Soap.Obj(ns, "incarico",
                Soap.Val(ns, "codAmministrazione", state.Regione),
                Soap.Val(ns, "codRuoloIstituzionale", "MMG"),
                Soap.Val(ns, "codStruttura", state.Regione + state.Asl),
                Soap.Val(ns, "descAmministrazione", "REGIONE " + state.Regione),
                Soap.Val(ns, "descRuoloIstituzionale", "MEDICO DI MEDICINA GENERALE"),
                Soap.Val(ns, "descStruttura", state.Asl));
            return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return", Soap.List(ns, "elencoIncarichi", new[] { incarico })));
        }
    }
}
