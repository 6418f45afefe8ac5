// Stand-in for the Sistema TS service listing the NREs used by a doctor (004 wsdemInterrogaNRE, interrogaNreUtilizzati):
// the NREs issued to the doctor for prescriptions written in the requested days of one month, optionally of one patient,
// one kind (F/P) or one NRE.
using System.Xml.Linq;
using SistStandIn;
using static SistemaTsStandIn.DematerializzataState;

namespace SistemaTsStandIn
{
    public static class InterrogaNreUtilizzatiService
    {
        private static readonly XNamespace Ns = "http://interroganreutilricevuta.xsd.dem.sanita.finanze.it";

        public static void MapInterrogaNreUtilizzati(this IEndpointRouteBuilder app)
        {
            Map(app, "/sistemats/dem/InterrogaNreUtilizzati", Handle);
        }

        private static IResult Handle(XElement richiesta, SistemaTsState.Utente u, bool pinValido)
        {
            if (richiesta.Name.LocalName != "InterrogaNreUtilRichiesta")
                return Soap.Fault("Operazione non supportata: " + richiesta.Name.LocalName);
            var c = Campi(richiesta);
            string V(string n) => string.IsNullOrWhiteSpace(c.GetValueOrDefault(n)) ? null : c[n].Trim();
            string cf = V("cfMedico"), assistito = V("cfAssistito"), tipo = V("tipoPrescr"), nre = V("nre");
            Errore errore = null;
            if (!pinValido) errore = PinErrato;
            else if (!string.Equals(cf, u.CodIdentificativo, StringComparison.OrdinalIgnoreCase))
                errore = new Errore { Codice = "1002", Esito = "Il medico non corrisponde all'utente che chiede l'elenco" };
            else if (!TryData(V("dataCompilazioneRicettaDal"), out var dal) || !TryData(V("dataCompilazioneRicettaAl"), out var al))
                errore = new Errore { Codice = "1007", Esito = "Indicare le date di compilazione iniziale e finale" };
            else if (dal > al || dal.Month != al.Month || dal.Year != al.Year)
                errore = new Errore { Codice = "1007", Esito = "Le date di compilazione devono cadere nello stesso mese solare" };
            else if (tipo != null && tipo != "F" && tipo != "P")
                errore = new Errore { Codice = "1005", Esito = "Tipo prescrizione non valido" };
            if (errore != null)
                return Reply(new XElement(Ns + "InterrogaNreUtilRicevuta",
                    new XElement(Ns + "codEsitoInterrogaNreUtilizzati", "9999"),
                    new XElement(Ns + "ElencoNreUtilRecord"),
                    ElencoErrori(Ns, new[] { errore }),
                    ElencoComunicazioni(Ns)));

            TryData(V("dataCompilazioneRicettaDal"), out var da);
            TryData(V("dataCompilazioneRicettaAl"), out var a);
            var elenco = Con(ricette => ricette.Where(r => r.Del(cf)
                    && TryData(r.Campo("dataCompilazione"), out var d) && d.Date >= da.Date && d.Date <= a.Date
                    && (assistito == null || string.Equals(r.CfAssistito, assistito, StringComparison.OrdinalIgnoreCase))
                    && (tipo == null || r.Campo("tipoPrescrizione") == tipo)
                    && (nre == null || r.Nre == nre))
                .OrderBy(r => r.Nre).ToList(), modifica: false);
            return Reply(new XElement(Ns + "InterrogaNreUtilRicevuta",
                new XElement(Ns + "codEsitoInterrogaNreUtilizzati", "0000"),
                new XElement(Ns + "ElencoNreUtilRecord", elenco.Select(r => new XElement(TipoDati + "NreUtilRecord",
                    new XElement(TipoDati + "nre", r.Nre),
                    Val(TipoDati, "cfMedico", r.Campo("cfMedico1")),
                    Val(TipoDati, "tipoPrescrizione", r.Campo("tipoPrescrizione")),
                    Val(TipoDati, "dataCompilazioneRicetta", r.Campo("dataCompilazione")),
                    Val(TipoDati, "cfAssistito", r.CfAssistito),
                    new XElement(TipoDati + "codAutenticazione", r.CodAutenticazione)))),
                ElencoErrori(Ns, Enumerable.Empty<Errore>()),
                ElencoComunicazioni(Ns)));
        }
    }
}
