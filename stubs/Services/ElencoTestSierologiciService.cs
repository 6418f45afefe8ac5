// Stand-in for the Sistema TS "elenco test sierologici" service (004 wsElencoTestSierologici): the serological tests the
// holder doctor communicated, with a test date in [dataDa, dataA], and not cancelled.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class ElencoTestSierologiciService
    {
        static readonly XNamespace Ns = "http://elencotestsierologiciricevuta.xsd.sanita.finanze.it";
        static readonly XNamespace Tipi = "http://tipodatielencotestsierologici.xsd.sanita.finanze.it";

        public static void MapElencoTestSierologici(this IEndpointRouteBuilder app)
        {
            AssistitiTsState.MapTs(app, "/sistemats/ElencoTestSierologici", Handle);
        }

        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u)
        {
            const string ricevuta = "ElencoTestSierologiciRicevuta";
            if (r.Name != "ElencoTestSierologiciRichiesta")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var errore = AssistitiTsState.ControllaRichiesta(r.Operation, u);
            DateTime da = default, a = default;
            if (errore == null && (!AssistitiTsState.DataTest(AssistitiTsState.Testo(r.Operation, "dataDa"), out da) || !AssistitiTsState.DataTest(AssistitiTsState.Testo(r.Operation, "dataA"), out a) || a < da))
                errore = ("05", "Intervallo di date non valido: " + AssistitiTsState.Testo(r.Operation, "dataDa") + " - " + AssistitiTsState.Testo(r.Operation, "dataA"));
            if (errore != null)
                return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, errore.Value.Esito, errore.Value.Descrizione));
            string titolare = AssistitiTsState.Testo(r.Operation, "cfMedicoTitolare");
            var test = AssistitiTsState.Test.Where(t => t.CfMedico == titolare && string.CompareOrdinal(t.DataTest, da.ToString("yyyy-MM-dd")) >= 0 && string.CompareOrdinal(t.DataTest, a.ToString("yyyy-MM-dd")) <= 0).ToList();
            return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, "00", "Elenco restituito: " + test.Count + " test",
                test.Select(t => new XElement(Ns + "listaTestSierologici",
                    new XElement(Tipi + "cfAssistito", t.CfAssistito),
                    new XElement(Tipi + "nomeAssistito", t.Nome),
                    new XElement(Tipi + "cognomeAssistito", t.Cognome),
                    new XElement(Tipi + "dataTest", t.DataTest),
                    new XElement(Tipi + "protocolloTransazione", t.Protocollo),
                    new XElement(Tipi + "timestampInvioTestSierologico", t.Timestamp)))));
        }
    }
}
