// Stand-in for the Sistema TS electronic-prescription sending service (004 wsdemInvioPrescritto, invioPrescritto):
// checks the prescription and, when it is well formed, registers it under a new NRE with its authentication code and
// insertion date; otherwise answers the list of its errors (ElencoErroriRicette), each blocking.
using System.Xml.Linq;
using SistStandIn;
using static SistemaTsStandIn.DematerializzataState;

namespace SistemaTsStandIn
{
    public static class InvioPrescrittoService
    {
        private static readonly XNamespace Ns = "http://invioprescrittoricevuta.xsd.dem.sanita.finanze.it";
        private static readonly string[] TipiRic = { "EE", "UE", "NA", "ND", "NE", "NX", "ST" };

        public static void MapInvioPrescritto(this IEndpointRouteBuilder app)
        {
            Map(app, "/sistemats/dem/InvioPrescritto", Handle);
        }

        private static IResult Handle(XElement richiesta, SistemaTsState.Utente u, bool pinValido)
        {
            if (richiesta.Name.LocalName != "InvioPrescrittoRichiesta")
                return Soap.Fault("Operazione non supportata: " + richiesta.Name.LocalName);
            var testata = Campi(richiesta);
            var dettagli = (Lista(richiesta, "ElencoDettagliPrescrizioni")?.Elements() ?? Enumerable.Empty<XElement>()).Select(Campi).ToList();
            string cfAssistito = Ts.Decrypt(testata.GetValueOrDefault("codiceAss"));
            var errori = pinValido ? Controlla(testata, dettagli, cfAssistito, u) : new List<Errore> { PinErrato };
            if (errori.Count > 0)
                return Reply(new XElement(Ns + "InvioPrescrittoRicevuta",
                    new XElement(Ns + "codEsitoInserimento", "9999"),
                    ElencoErrori(Ns, errori),
                    ElencoComunicazioni(Ns)));

            testata.Remove("pinCode");
            if (testata.ContainsKey("codiceAss")) testata["codiceAss"] = cfAssistito;
            var ricetta = Emetti(new Ricetta { Utente = u.CodIdentificativo, CfAssistito = cfAssistito, Testata = testata, Dettagli = dettagli }, DateTime.Now);
            return Reply(new XElement(Ns + "InvioPrescrittoRicevuta",
                new XElement(Ns + "nre", ricetta.Nre),
                new XElement(Ns + "codAutenticazione", ricetta.CodAutenticazione),
                new XElement(Ns + "dataInserimento", ricetta.DataInserimento),
                new XElement(Ns + "codEsitoInserimento", "0000"),
                ElencoErrori(Ns, Enumerable.Empty<Errore>()),
                ElencoComunicazioni(Ns)));
        }

        /// <summary>The SAC's checks on a prescription: prescriber, region, speciality, kind, patient, date, exemption and
        /// each prescribed item.</summary>
        private static List<Errore> Controlla(Dictionary<string, string> t, List<Dictionary<string, string>> dettagli, string cfAssistito, SistemaTsState.Utente u)
        {
            var errori = new List<Errore>();
            void Errore(string codice, string esito, int prog = 0) => errori.Add(new Errore { Codice = codice, Esito = esito, ProgPresc = prog == 0 ? null : prog.ToString() });
            string V(string nome) => t.GetValueOrDefault(nome)?.Trim();

            string cf1 = V("cfMedico1"), cf2 = V("cfMedico2");
            if (!Soap.IsCodiceFiscale(cf1))
                Errore("1001", "Codice fiscale del medico prescrittore non valido");
            else if (!string.Equals(cf1, u.CodIdentificativo, StringComparison.OrdinalIgnoreCase) && !string.Equals(cf2, u.CodIdentificativo, StringComparison.OrdinalIgnoreCase))
                Errore("1002", "Il medico prescrittore non corrisponde all'utente che invia la ricetta");
            if (V("codRegione") is not { Length: 3 } reg || !reg.All(char.IsDigit))
                Errore("1003", "Codice regione non valido");
            if (V("codSpecializzazione") is not ("F" or "P"))
                Errore("1004", "Codice specializzazione del medico non valido");
            if (V("tipoPrescrizione") is not ("F" or "P"))
                Errore("1005", "Tipo prescrizione non valido");
            string tipoRic = V("tipoRic");
            if (string.IsNullOrEmpty(tipoRic))
            {
                if (!Soap.IsCodiceFiscale(cfAssistito))
                    Errore("1006", "Codice fiscale assistito non valido");
            }
            else if (!TipiRic.Contains(tipoRic))
                Errore("1006", "Tipo ricetta non valido: " + tipoRic);
            if (!TryData(V("dataCompilazione"), out var data))
                Errore("1007", "Data compilazione non valida");
            else if (data.Date > DateTime.Today)
                Errore("1007", "La data di compilazione non può essere successiva alla data di invio");
            if (string.IsNullOrEmpty(V("codEsenzione")) && V("nonEsente") != "1")
                Errore("1008", "Indicare il codice di esenzione oppure che l'assistito non è esente");
            if (dettagli.Count == 0)
                Errore("1009", "La ricetta non contiene prescrizioni");
            for (int i = 0; i < dettagli.Count; i++)
            {
                var d = dettagli[i];
                if (string.IsNullOrWhiteSpace(d.GetValueOrDefault("codProdPrest")) && string.IsNullOrWhiteSpace(d.GetValueOrDefault("descrProdPrest")) && string.IsNullOrWhiteSpace(d.GetValueOrDefault("codGruppoEquival")))
                    Errore("1010", "Prescrizione senza codice né descrizione", i + 1);
                if (!int.TryParse(d.GetValueOrDefault("quantita"), out int q) || q < 1)
                    Errore("1011", "Quantità non valida", i + 1);
            }
            return errori;
        }
    }
}
