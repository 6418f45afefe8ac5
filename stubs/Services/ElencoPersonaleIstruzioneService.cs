// Stand-in for the Sistema TS "elenco personale istruzione" service (004 wsElencoPersonaleIstruzione): the school staff
// among the holder doctor's patients, from the register sistemats-personale-istruzione.txt (see AssistitiTsState).
using System.Xml.Linq;
using SistStandIn;

namespace SistemaTsStandIn
{
    public static class ElencoPersonaleIstruzioneService
    {
        static readonly XNamespace Ns = "http://elencopersonaleistruzionericevuta.xsd.sanita.finanze.it";
        static readonly XNamespace Tipi = "http://tipodatielencopersonaleistruzione.xsd.sanita.finanze.it";

        public static void MapElencoPersonaleIstruzione(this IEndpointRouteBuilder app)
        {
            AssistitiTsState.MapTs(app, "/sistemats/ElencoPersonaleIstruzione", Handle);
        }

        public static IResult Handle(Soap.Request r, SistemaTsState.Utente u)
        {
            const string ricevuta = "ElencoPersonaleIstruzioneRicevuta";
            if (r.Name != "ElencoPersonaleIstruzioneRichiesta")
                return Soap.Fault("Operazione non supportata: " + r.Name);
            var errore = AssistitiTsState.ControllaRichiesta(r.Operation, u);
            if (errore != null)
                return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, errore.Value.Esito, errore.Value.Descrizione));
            var personale = AssistitiTsState.Registro("sistemats-personale-istruzione.txt", AssistitiTsState.Testo(r.Operation, "cfMedicoTitolare")) ?? new List<string[]>();
            return AssistitiTsState.Risposta(AssistitiTsState.Ricevuta(ricevuta, Ns, "00", "Elenco restituito: " + personale.Count + " assistiti",
                personale.Select(c => new XElement(Ns + "listaAssistiti",
                    new XElement(Tipi + "cfAssistito", AssistitiTsState.Campo(c, 1)),
                    new XElement(Tipi + "nomeAssistito", AssistitiTsState.Campo(c, 3)),
                    new XElement(Tipi + "cognomeAssistito", AssistitiTsState.Campo(c, 2)),
                    new XElement(Tipi + "dataUltimoAggiornamentoAssistito", AssistitiTsState.Data(AssistitiTsState.Campo(c, 4), "yyyy-MM-dd"))))));
        }
    }
}
