// Stand-in for the Sistema TS "stato invii sintetico" service (004 wsStatoInviiSintetico, ElencoSinteticoStatoInvii):
// one record per prescription sending of the doctor in the requested date range. It is also the program's password check:
// a request whose Basic credentials are not an account's is refused with 401 before it gets here.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class ElencoSinteticoStatoInviiService
    {
        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u, SistemaTsState state)
        {
            XNamespace ns = "http://elencosinteticostatoinvii.ejb.auxservices.mir.sanita.finanze.it";
            if (r.Name != "visualizzaElencoStatoInvii")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var dto = SoapTs.Dto(r);
            string ini = Soap.Child(dto, "dataIniRange"), fine = Soap.Child(dto, "dataFineRange");
            if (!SistemaTsState.TryData(ini, out var da) || !SistemaTsState.TryData(fine, out var a))
                return Soap.Fault("Intervallo di date non valido: " + ini + " - " + fine);
            var records = state.Invii(u, da, a).Select(i => new XElement("ElencoStatoInviiRecord",
                new XElement("dataInvio", i.DataInvio.ToString("dd/MM/yyyy HH:mm:ss", SistemaTsState.It)),
                new XElement("protocolloSac", i.ProtocolloSac),
                new XElement("statoInvio", i.Stato)));
            return SoapTs.Reply(ns, r.Name, "visualizzaElencoStatoInviiReturn",
                new XElement("arrayRecordStatoInvii", records),
                SoapTs.Val("dataFineRange", fine),
                SoapTs.Val("dataIniRange", ini));
        }
    }
}
