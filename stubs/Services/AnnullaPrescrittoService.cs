// Stand-in for the Sistema TS electronic-prescription cancelling service (004 wsdemAnnullaPrescritto, annullaPrescritto):
// cancels an NRE the service issued to the doctor while it is still to be dispensed; otherwise answers why not.
using System.Xml.Linq;
using SistStandIn;
using static SistemaTsStandIn.DematerializzataState;

namespace SistemaTsStandIn
{
    public static class AnnullaPrescrittoService
    {
        private static readonly XNamespace Ns = "http://annullaprescrittoricevuta.xsd.dem.sanita.finanze.it";

        public static void MapAnnullaPrescritto(this IEndpointRouteBuilder app)
        {
            Map(app, "/sistemats/dem/AnnullaPrescritto", Handle);
        }

        private static IResult Handle(XElement richiesta, SistemaTsState.Utente u, bool pinValido)
        {
            if (richiesta.Name.LocalName != "AnnullaPrescrittoRichiesta")
                return Soap.Fault("Operazione non supportata: " + richiesta.Name.LocalName);
            var campi = Campi(richiesta);
            string nre = campi.GetValueOrDefault("nre")?.Trim(), cf = campi.GetValueOrDefault("cfMedico")?.Trim();
            var errore = Con(ricette =>
            {
                if (!pinValido) return PinErrato;
                if (!string.Equals(cf, u.CodIdentificativo, StringComparison.OrdinalIgnoreCase))
                    return new Errore { Codice = "1002", Esito = "Il medico non corrisponde all'utente che chiede l'annullamento" };
                var r = ricette.FirstOrDefault(x => x.Nre == nre);
                if (r == null || !r.Del(cf))
                    return new Errore { Codice = "1110", Esito = "NRE " + nre + " non trovato tra le ricette del medico" };
                int stato = r.StatoProcesso(DateTime.Now);
                if (stato != DaErogare)
                    return new Errore { Codice = "1120", Esito = "La ricetta " + nre + " non può essere annullata nello stato in cui si trova" };
                r.Stato = Annullata;
                r.DataAnnullamento = DateTime.Now.ToString(FormatoData, System.Globalization.CultureInfo.InvariantCulture);
                return null;
            }, modifica: true);
            return Reply(new XElement(Ns + "AnnullaPrescrittoRicevuta",
                Val(Ns, "nre", nre),
                new XElement(Ns + "codEsitoAnnullamento", errore == null ? "0000" : "9999"),
                ElencoErrori(Ns, errore == null ? Enumerable.Empty<Errore>() : new[] { errore }),
                ElencoComunicazioni(Ns)));
        }
    }
}
