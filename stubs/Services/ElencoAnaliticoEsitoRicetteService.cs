// Stand-in for the Sistema TS "stato invii completo" service (004 wsStatoInviiCompleto, ElencoAnaliticoEsitoRicette_SEI):
// the outcome of each prescription of the doctor's sendings in the requested date range, with its errors.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class ElencoAnaliticoEsitoRicetteService
    {
        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u, SistemaTsState state)
        {
            XNamespace ns = "http://elencoanaliticoesitoricette.ejb.auxservices.mir.sanita.finanze.it";
            if (r.Name != "visualizzaElencoStatoRicette")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var dto = SoapTs.Dto(r);
            string ini = Soap.Child(dto, "dataIniRange"), fine = Soap.Child(dto, "dataFineRange");
            if (!SistemaTsState.TryData(ini, out var da) || !SistemaTsState.TryData(fine, out var a))
                return Soap.Fault("Intervallo di date non valido: " + ini + " - " + fine);
            var records = state.Invii(u, da, a).SelectMany(i => i.Ricette.Select(ric => new XElement("ElencoEsitoRicetteRecord",
                SoapTs.Val("codRicetta", ric.CodRicetta),
                new XElement("dataAccoglienza", i.DataInvio.ToString("dd/MM/yyyy HH:mm:ss", SistemaTsState.It)),
                new XElement("protocolloSac", i.ProtocolloSac),
                new XElement("errori", ric.Errori.Select(e => new XElement("Errori", new XElement("codice", e.Codice), new XElement("descrizione", e.Descrizione))))))).ToList();
            return SoapTs.Reply(ns, r.Name, "visualizzaElencoStatoRicetteReturn",
                new XElement("elencoEsitoRicetteRecords", records),
                SoapTs.Val("dataFineRange", fine),
                SoapTs.Val("dataIniRange", ini),
                new XElement("isOperazioneValida", "true"),
                new XElement("listaMessaggi"),
                SoapTs.Val("operazione", "visualizzaElencoStatoRicette"));
        }
    }
}
