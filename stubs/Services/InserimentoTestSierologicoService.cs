// Stand-in for the Sistema TS "inserimento test sierologico" service (004 wsInserimentoTestSierologico): records the
// serological test of a member of the school staff assigned to the holder doctor and answers with its transaction protocol.
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class InserimentoTestSierologicoService
    {
        static readonly XNamespace Ns = "http://inserimentotestsierologicoricevuta.xsd.sanita.finanze.it";

        public static void MapInserimentoTestSierologico(this IEndpointRouteBuilder app)
        {
            AssistitiTsState.MapTs(app, "/sistemats/InserimentoTestSierologico", Handle);
        }

        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u)
        {
            const string ricevuta = "InserimentoTestSierologicoRicevuta";
            if (r.Name != "InserimentoTestSierologicoRichiesta")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var errore = AssistitiTsState.ControllaRichiesta(r.Operation, u);
            string titolare = AssistitiTsState.Testo(r.Operation, "cfMedicoTitolare");
            string cf = AssistitiTsState.Ts.Decrypt(AssistitiTsState.Testo(r.Operation, "cfAssistito"));
            string[] persona = null;
            if (errore == null)
            {
                persona = (AssistitiTsState.Registro("sistemats-personale-istruzione.txt", titolare) ?? new List<string[]>())
                    .FirstOrDefault(c => string.Equals(AssistitiTsState.Campo(c, 1), cf, StringComparison.OrdinalIgnoreCase));
                if (persona == null)
                    errore = ("04", "Assistito non presente nell'elenco del personale scolastico del medico");
            }
            DateTime data = default;
            if (errore == null && (!AssistitiTsState.DataTest(AssistitiTsState.Testo(r.Operation, "dataEsecuzioneTestSierologico"), out data) || data > DateTime.Today))
                errore = ("05", "Data di esecuzione del test non valida: " + AssistitiTsState.Testo(r.Operation, "dataEsecuzioneTestSierologico"));
            if (errore == null && AssistitiTsState.Test.Any(t => t.CfMedico == titolare && string.Equals(t.CfAssistito, cf, StringComparison.OrdinalIgnoreCase) && t.DataTest == data.ToString("yyyy-MM-dd")))
                errore = ("06", "Test sierologico già comunicato per l'assistito in questa data");
            if (errore != null)
                return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, errore.Value.Esito, errore.Value.Descrizione));
            var risposta = AssistitiTsState.Ricevuta(ricevuta, Ns, "00", "Test sierologico inserito correttamente");
            AssistitiTsState.Test.Add(new AssistitiTsState.TestSierologico
            {
                CfMedico = titolare, CfAssistito = AssistitiTsState.Campo(persona, 1), Cognome = AssistitiTsState.Campo(persona, 2), Nome = AssistitiTsState.Campo(persona, 3),
                DataTest = data.ToString("yyyy-MM-dd"), Protocollo = risposta.Element(Ns + "protocolloTransazione").Value, Timestamp = risposta.Element(Ns + "timestamp").Value
            });
            return AssistitiTsState.Risposta(risposta);
        }
    }
}
