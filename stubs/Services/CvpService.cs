// Stand-in for the SIST CVP service (ServiceReference3): prescription check (IUP/NRE and authentication
// code), registration of the signed CDA, and cancellation.
using System.Security.Cryptography;
using System.Security.Cryptography.Pkcs;
using System.Text;
using System.Xml.Linq;

namespace SistStandIn
{
    public static class CvpService
    {
        private static readonly XNamespace ns = Soap.Ns;
        private static readonly XNamespace V3 = "urn:hl7-org:v3";

        public static IResult Handle(Soap.Request r, SistState state)
        {
            string cfMedico = Soap.Child(r.El("datiOperatore"), "codiceFiscale");
            if (!Soap.IsCodiceFiscale(cfMedico))
                return Soap.Fault("Dati operatore mancanti o non validi");
            switch (r.Name)
            {
                case "chkPrescrizione": return Check(r, state, cfMedico);
                case "setRegistraPrescrizione": return Registra(r, state, cfMedico);
                case "setAnnullaPrescrizione": return Annulla(r, state, cfMedico);
                default: return Soap.Fault("Operazione non supportata: " + r.Name);
            }
        }

        private static XElement Anomalie(List<(string Criticita, string Esito, string Descrizione)> anomalie)
        {
            if (anomalie.Count == 0) return null;
            return Soap.List(ns, "elencoAnomalie", anomalie.Select(a => Soap.Obj(ns, "anomalia",
                Soap.Val(ns, "codCriticita", a.Criticita), Soap.Val(ns, "codEsito", a.Esito), Soap.Val(ns, "descrizione", a.Descrizione))));
        }

        private static IResult Check(Soap.Request r, SistState state, string cfMedico)
        {
            var anomalie = new List<(string, string, string)>();
            XElement assistito = r.El("assistito");
            string cfPaziente = Soap.Child(assistito, "codIdentificativoAssistito");
            string tipo = r.Str("tipoRicetta");
            var prestazioni = r.El("prestazioniPrescritte")?.Elements().ToList() ?? new List<XElement>();
            if (string.IsNullOrEmpty(cfPaziente))
                anomalie.Add(("C", "1001", "Assistito non indicato"));
            if (tipo != "1" && tipo != "2" && tipo != "3")
                anomalie.Add(("C", "1002", "Tipo ricetta non valido: " + tipo));
            else if (tipo != "2" && prestazioni.Count == 0)
                anomalie.Add(("C", "1003", "Nessuna prestazione prescritta"));
            if (AagcService.Data(r.Str("dataCompilazione")) == null)
                anomalie.Add(("C", "1004", "Data di compilazione non valida: " + r.Str("dataCompilazione")));
            foreach (var p in prestazioni)
            {
                if (!int.TryParse(Soap.Child(p, "quantitaPrescritta"), out int q) || q < 1)
                    anomalie.Add(("C", "1005", "Quantità non valida per " + Soap.Child(p, "codPrestazione")));
                if (tipo == "1" && Soap.Child(p, "codPrestazione") == null && Soap.Child(p, "codGruppoEquivalenza") == null)
                    anomalie.Add(("C", "1006", "Farmaco senza codice AIC né gruppo di equivalenza"));
            }
            if (anomalie.Any(a => a.Item1 == "C"))
                return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return", Anomalie(anomalie)));

            state.UltimoNre++;
            string nre = state.Regione + "A" + state.UltimoNre.ToString("D11");
            string aut = Convert.ToHexString(SHA256.HashData(Encoding.UTF8.GetBytes(nre + cfMedico + cfPaziente + r.Str("dataCompilazione")))).Substring(0, 10);
            state.Prescrizioni[nre] = new SistState.Prescrizione { Nre = nre, CodAutenticazione = aut, CfMedico = cfMedico, CfPaziente = cfPaziente, TipoRicetta = tipo, Stato = "verificata" };

            // The patient joins the doctor's list; the exemption is remembered for the patient.
            if (!state.Assistiti.TryGetValue(cfMedico, out var assistiti))
                state.Assistiti[cfMedico] = assistiti = new Dictionary<string, SistState.Assistito>(StringComparer.OrdinalIgnoreCase);
            if (!assistiti.ContainsKey(cfPaziente))
                assistiti[cfPaziente] = new SistState.Assistito
                {
                    CodFiscale = cfPaziente,
                    Nome = Soap.Child(assistito, "nome"),
                    Cognome = Soap.Child(assistito, "cognome"),
                    DataNascita = Soap.Child(assistito, "dataNascita"),
                    Sesso = Soap.Child(assistito, "sesso"),
                    Indirizzo = Soap.Child(assistito, "indirizzoResidenza"),
                    Comune = Soap.Child(assistito, "nomeComuneResidenza"),
                    AslResidenza = Soap.Child(assistito, "codNazionaleAslResidenza"),
                    DataInizioScelta = AagcService.Data(r.Str("dataCompilazione")).Value.ToString("dd/MM/yyyy")
                };
            string esenzione = r.Str("codEsenzione");
            if (!string.IsNullOrEmpty(esenzione) && esenzione != "NES00")
            {
                if (!state.Esenzioni.TryGetValue(cfPaziente, out var es))
                    state.Esenzioni[cfPaziente] = es = new List<SistState.Esenzione>();
                if (!es.Any(e => e.Codice == esenzione))
                    es.Add(new SistState.Esenzione { Codice = esenzione, DataInizio = AagcService.Data(r.Str("dataCompilazione")).Value.ToString("dd/MM/yyyy") });
            }
            return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return", Soap.Val(ns, "IUP", nre), Soap.Val(ns, "codAutenticazione", aut), Anomalie(anomalie)));
        }

        private static IResult Registra(Soap.Request r, SistState state, string cfMedico)
        {
            byte[] firmato;
            XDocument cda;
            try
            {
                firmato = Convert.FromBase64String(r.Str("cdaFirmato") ?? "");
                var cms = new SignedCms();
                cms.Decode(firmato);
                cms.CheckSignature(true);
                cda = XDocument.Load(new MemoryStream(cms.ContentInfo.Content));
            }
            catch (Exception e)
            {
                return Soap.Fault("CDA firmato non valido: " + e.Message);
            }
            string nre = (string)cda.Root?.Element(V3 + "id")?.Attribute("extension");
            string cfPaziente = (string)cda.Root?.Descendants(V3 + "patientRole").FirstOrDefault()?.Element(V3 + "id")?.Attribute("extension");
            if (string.IsNullOrEmpty(nre))
                return Soap.Fault("CDA senza identificativo della prescrizione");
            if (!state.Prescrizioni.TryGetValue(nre, out var p))
            {
                // Prescriptions made offline get their IUP from the client and are first seen here.
                if (!nre.StartsWith("O"))
                    return Soap.Fault("Prescrizione " + nre + " non verificata");
                state.Prescrizioni[nre] = p = new SistState.Prescrizione { Nre = nre, CfMedico = cfMedico, CfPaziente = cfPaziente, Stato = "verificata" };
            }
            if (p.Stato == "annullata")
                return Soap.Fault("Prescrizione " + nre + " annullata");
            p.Stato = "registrata";
            p.Cda = firmato;
            p.Visibile = (r.Str("visibile") ?? "").ToLowerInvariant() == "true";
            return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return", Soap.Val(ns, "IUP", nre), Soap.Val(ns, "esito", "OK")));
        }

        private static IResult Annulla(Soap.Request r, SistState state, string cfMedico)
        {
            string nre = r.Str("nre");
            var anomalie = new List<(string, string, string)>();
            if (nre == null || !state.Prescrizioni.TryGetValue(nre, out var p))
                anomalie.Add(("C", "2001", "Prescrizione " + nre + " inesistente"));
            else if (!string.Equals(p.CfMedico, cfMedico, StringComparison.OrdinalIgnoreCase))
                anomalie.Add(("C", "2002", "Prescrizione " + nre + " emessa da un altro medico"));
            else if (p.Stato == "annullata")
                anomalie.Add(("C", "2003", "Prescrizione " + nre + " già annullata"));
            else
                p.Stato = "annullata";
            return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return", Soap.Val(ns, "esito", anomalie.Count == 0 ? "OK" : "KO"), Anomalie(anomalie)));
        }
    }
}
