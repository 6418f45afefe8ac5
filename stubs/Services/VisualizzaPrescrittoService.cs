// Stand-in for the Sistema TS electronic-prescription reading service (004 wsVisualizzaPrescritto, visualizzaPrescritto):
// the prescription an NRE issued to the doctor carries, with its process state (statoProcesso).
using System.Xml.Linq;
using SistStandIn;
using static SistemaTsStandIn.DematerializzataState;

namespace SistemaTsStandIn
{
    public static class VisualizzaPrescrittoService
    {
        private static readonly XNamespace Ns = "http://visualizzaprescrittoricevuta.xsd.dem.sanita.finanze.it";

        // The receipt's header members, in its order.
        private static readonly string[] Testata = { "cfMedico1", "cfMedico2", "codRegione", "codASLAo", "codStruttura", "codSpecializzazione",
            "testata1", "testata2", "tipoRic", "codiceAss", "cognNome", "indirizzo", "oscuramDati", "numTessSasn", "socNavigaz", "tipoPrescrizione",
            "ricettaInterna", "codEsenzione", "nonEsente", "reddito", "codDiagnosi", "descrizioneDiagnosi", "dataCompilazione", "tipoVisita", "dispReg",
            "provAssistito", "aslAssistito", "indicazionePrescr", "altro", "classePriorita", "statoEstero", "istituzCompetente", "numIdentPers",
            "numIdentTess", "dataNascitaEstero", "dataScadTessera" };

        // The members of a prescribed item, in dettaglioPrescrizioneType's order.
        private static readonly string[] Dettaglio = { "codProdPrest", "descrProdPrest", "codGruppoEquival", "descrGruppoEquival", "testoLibero",
            "descrTestoLiberoNote", "nonSost", "motivazNote", "codMotivazione", "notaProd", "quantita", "prescrizione1", "prescrizione2",
            "codCatalogoPrescr", "tipoAccesso", "numeroNota", "condErogabilita", "approprPrescrittiva", "patologia" };

        public static void MapVisualizzaPrescritto(this IEndpointRouteBuilder app)
        {
            Map(app, "/sistemats/dem/VisualizzaPrescritto", Handle);
        }

        private static IResult Handle(XElement richiesta, SistemaTsState.Utente u, bool pinValido)
        {
            if (richiesta.Name.LocalName != "VisualizzaPrescrittoRichiesta")
                return Soap.Fault("Operazione non supportata: " + richiesta.Name.LocalName);
            var campi = Campi(richiesta);
            string nre = campi.GetValueOrDefault("nre")?.Trim(), cf = campi.GetValueOrDefault("cfMedico")?.Trim();
            Errore errore = null;
            var ricetta = Con(ricette =>
            {
                if (!pinValido) errore = PinErrato;
                else if (!string.Equals(cf, u.CodIdentificativo, StringComparison.OrdinalIgnoreCase))
                    errore = new Errore { Codice = "1002", Esito = "Il medico non corrisponde all'utente che chiede la ricetta" };
                else
                {
                    var r = ricette.FirstOrDefault(x => x.Nre == nre && x.Del(cf));
                    if (r != null) return r;
                    errore = new Errore { Codice = "1110", Esito = "NRE " + nre + " non trovato tra le ricette del medico" };
                }
                return null;
            }, modifica: false);
            if (ricetta == null)
                return Reply(new XElement(Ns + "VisualizzaPrescrittoRicevuta",
                    Val(Ns, "nre", nre),
                    new XElement(Ns + "codEsitoVisualizzazione", "9999"),
                    ElencoErrori(Ns, new[] { errore }),
                    ElencoComunicazioni(Ns)));
            return Reply(new XElement(Ns + "VisualizzaPrescrittoRicevuta",
                new XElement(Ns + "nre", ricetta.Nre),
                Testata.Select(n => Val(Ns, n, ricetta.Campo(n))),
                new XElement(Ns + "ElencoDettagliPrescrizioni", ricetta.Dettagli.Select(d => new XElement(TipoDati + "DettaglioPrescrizione",
                    Dettaglio.Select(n => d.TryGetValue(n, out var v) && v != null ? new XElement(TipoDati + n, v) : null)))),
                new XElement(Ns + "statoProcesso", ricetta.StatoProcesso(DateTime.Now)),
                new XElement(Ns + "codAutenticazione", ricetta.CodAutenticazione),
                new XElement(Ns + "dataInserimento", ricetta.DataInserimento),
                new XElement(Ns + "codEsitoVisualizzazione", "0000"),
                ElencoErrori(Ns, Enumerable.Empty<Errore>()),
                ElencoComunicazioni(Ns)));
        }
    }
}
