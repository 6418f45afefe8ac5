// Stand-in for the Sistema TS "cancellazione test sierologico" service (004 wsCancellazioneTestSierologico): cancels a
// serological test the holder doctor communicated, named by the patient and its transaction protocol.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class CancellazioneTestSierologicoService
    {
        static readonly XNamespace Ns = "http://cancellazionetestsierologicoricevuta.xsd.sanita.finanze.it";

        public static void MapCancellazioneTestSierologico(this IEndpointRouteBuilder app)
        {
            AssistitiTsState.MapTs(app, "/sistemats/CancellazioneTestSierologico", Handle);
        }

        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u)
        {
            const string ricevuta = "CancellazioneTestSierologicoRicevuta";
            if (r.Name != "CancellazioneTestSierologicoRichiesta")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var errore = AssistitiTsState.ControllaRichiesta(r.Operation, u);
            if (errore != null)
                return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, errore.Value.Esito, errore.Value.Descrizione));
            string titolare = AssistitiTsState.Testo(r.Operation, "cfMedicoTitolare");
            string cf = AssistitiTsState.Ts.Decrypt(AssistitiTsState.Testo(r.Operation, "cfAssistito"));
            string protocollo = AssistitiTsState.Testo(r.Operation, "protocolloTransazione");
            var test = AssistitiTsState.Test.FirstOrDefault(t => t.CfMedico == titolare && string.Equals(t.CfAssistito, cf, StringComparison.OrdinalIgnoreCase) && t.Protocollo == protocollo);
            if (test == null)
                return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, "07", "Test sierologico non trovato: " + protocollo));
            AssistitiTsState.Test.Remove(test);
            return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, "00", "Test sierologico cancellato correttamente"));
        }
    }
}
