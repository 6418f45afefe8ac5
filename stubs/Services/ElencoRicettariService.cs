// Stand-in for the Sistema TS "elenco ricettari" service (004 wsElencoRicettari, ElencoRicettari): the prescription pads
// the ASL delivered to the user in the month of dataConsegna, from the stand-in's register of deliveries.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class ElencoRicettariService
    {
        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u, SistemaTsState state)
        {
            XNamespace ns = "http://elencoricettari.ejb.auxservices.mir.sanita.finanze.it";
            if (r.Name != "visualizzaElencoRicettari")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var dto = SoapTs.Dto(r);
            string consegna = Soap.Child(dto, "dataConsegna");
            if (!SistemaTsState.TryData(consegna, out var mese))
                return Soap.Fault("Data di consegna non valida: " + consegna);
            var lista = state.Ricettari(u, mese);
            return SoapTs.Reply(ns, r.Name, "visualizzaElencoRicettariReturn",
                lista.Count == 0 ? null : new XElement("arrayRecordRicettariOut", lista.Select(x => new XElement("ElencoRicettariRecord",
                    new XElement("annRicettario", x.AnnRicettario),
                    new XElement("prgRicettario", x.PrgRicettario),
                    SoapTs.Val("codAsl", x.CodAsl),
                    new XElement("codReg", x.CodReg)))),
                new XElement("isOperazioneValida", "true"),
                SoapTs.Val("operazione", "visualizzaElencoRicettari"),
                SoapTs.Val("dataConsegna", consegna));
        }
    }
}
