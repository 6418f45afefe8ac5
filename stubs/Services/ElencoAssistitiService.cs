// Stand-in for the Sistema TS "elenco assistiti" service (004 wsElencoAssistiti, ElencoAssistiti): the patients the ASL
// assigned to the doctor, from the register sistemats-assistiti.txt (see AssistitiTsState). A PIN that is not the user's
// gives no list; a doctor with no patients gets an empty one.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class ElencoAssistitiService
    {
        static readonly XNamespace Ns = "http://elencoassistiti.ejb.auxservices.mir.sanita.finanze.it";

        public static void MapElencoAssistiti(this IEndpointRouteBuilder app)
        {
            AssistitiTsState.MapTs(app, "/sistemats/ElencoAssistiti", Handle);
        }

        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u)
        {
            if (r.Name != "visualizzaElencoAssistiti")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var dto = SoapTs.Dto(r);
            XElement elenco = null;
            if (AssistitiTsState.PinValido(u, Soap.Child(dto, "pinCodeIn")))
            {
                var assistiti = AssistitiTsState.Registro("sistemats-assistiti.txt", u.CodIdentificativo) ?? new List<string[]>();
                elenco = new XElement("arrayRecordAssistitiOut", assistiti.Select(c => new XElement("ElencoAssistitiRecord",
                    new XElement("codAsl", AssistitiTsState.Campo(c, 4)),
                    new XElement("codFiscAss", AssistitiTsState.Campo(c, 1)),
                    new XElement("cognome", AssistitiTsState.Campo(c, 2)),
                    new XElement("dataFineAssistenza", AssistitiTsState.Data(AssistitiTsState.Campo(c, 6), "yyyy-MM-dd")),
                    new XElement("dataInizioAssistenza", AssistitiTsState.Data(AssistitiTsState.Campo(c, 5), "yyyy-MM-dd")),
                    new XElement("nome", AssistitiTsState.Campo(c, 3)))));
            }
            return SoapTs.Reply(Ns, r.Name, "visualizzaElencoAssistitiReturn",
                elenco,
                SoapTs.Val("codAslMedIn", Soap.Child(dto, "codAslMedIn")),
                SoapTs.Val("codRegMedIn", Soap.Child(dto, "codRegMedIn")));
        }
    }
}
