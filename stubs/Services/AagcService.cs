// Stand-in for the SIST AAGC service (ServiceReference2): the doctor's patient list, choices and
// revocations, and exemptions. The lists hold the patients and exemptions the doctor's prescriptions
// (CVP) have sent.
using System.Globalization;
using System.Xml.Linq;

namespace SistStandIn
{
    public static class AagcService
    {
        private static readonly XNamespace ns = Soap.Ns;

        public static IResult Handle(Soap.Request r, SistState state)
        {
            string cfMedico = Soap.Child(r.El("datiOperatore"), "codiceFiscale");
            if (!Soap.IsCodiceFiscale(cfMedico))
                return Soap.Fault("Dati operatore mancanti o non validi");
            state.Assistiti.TryGetValue(cfMedico, out var assistiti);
            var lista = assistiti == null ? new List<SistState.Assistito>() : assistiti.Values.OrderBy(a => a.Cognome).ThenBy(a => a.Nome).ToList();
            switch (r.Name)
            {
                case "getListaAssistitiMedico":
                    {
                        DateTime? alla = Data(r.Str("data"));
                        var attivi = lista.Where(a => a.DataRevoca == null || (alla.HasValue && Data(a.DataRevoca) > alla));
                        return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return",
                            Soap.List(ns, "elencoAssistiti", attivi.Select(a => Soap.Obj(ns, "assistibile",
                                Soap.Val(ns, "codFiscale", a.CodFiscale),
                                Soap.Val(ns, "cognome", a.Cognome),
                                Soap.Val(ns, "nome", a.Nome),
                                Soap.Val(ns, "dataNascita", a.DataNascita),
                                Soap.Val(ns, "sesso", a.Sesso),
                                Soap.Val(ns, "indResidenza", a.Indirizzo),
                                Soap.Val(ns, "descComuneResidenza", a.Comune),
                                Soap.Val(ns, "codNazionaleUSL", a.AslResidenza))))));
                    }
                case "getListaScelteRevoche":
                    {
                        DateTime? dal = Data(r.Str("dataDa")), al = Data(r.Str("dataA"));
                        var scelte = lista.Where(a => (!dal.HasValue || Data(a.DataInizioScelta) >= dal) && (!al.HasValue || Data(a.DataInizioScelta) <= al));
                        return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return",
                            Soap.List(ns, "elencoScelteRevoche", scelte.Select(a => Soap.Obj(ns, "sceltaRevoca",
                                Soap.Val(ns, "codFiscale", a.CodFiscale),
                                Soap.Val(ns, "cognome", a.Cognome),
                                Soap.Val(ns, "nome", a.Nome),
                                Soap.Val(ns, "dataNascita", a.DataNascita),
                                Soap.Val(ns, "sesso", a.Sesso),
                                Soap.Val(ns, "codNazionaleAUSL", state.Regione + state.Asl),
                                Soap.Val(ns, "dataInizioScelta", a.DataInizioScelta),
                                Soap.Val(ns, "dataRegistrazScelta", a.DataInizioScelta),
                                Soap.Val(ns, "dataRevoca", a.DataRevoca),
                                Soap.Val(ns, "codMotivoRevoca", a.CodMotivoRevoca))))));
                    }
                case "getListaEsenti":
                    {
                        var esenti = lista.Where(a => state.Esenzioni.ContainsKey(a.CodFiscale));
                        return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return",
                            Soap.List(ns, "elencoAssistiti", esenti.Select(a => Soap.Obj(ns, "assistito",
                                Soap.Val(ns, "codFiscale", a.CodFiscale),
                                Soap.List(ns, "elencoGruppi", Gruppi(state.Esenzioni[a.CodFiscale], null)))))));
                    }
                case "getEsenzioniAttive":
                    {
                        string cf = r.Str("codFiscale");
                        DateTime? alla = Data(r.Str("data"));
                        state.Esenzioni.TryGetValue(cf ?? "", out var esenzioni);
                        return Soap.Reply(ns, r.Name, Soap.Obj(ns, "return",
                            Soap.List(ns, "elencoGruppi", Gruppi(esenzioni ?? new List<SistState.Esenzione>(), alla))));
                    }
                default:
                    return Soap.Fault("Operazione non supportata: " + r.Name);
            }
        }

        /// <summary>Exemptions grouped by the first character of their code, active at the given date.</summary>
        private static IEnumerable<XElement> Gruppi(List<SistState.Esenzione> esenzioni, DateTime? alla)
        {
            return esenzioni
                .Where(e => !alla.HasValue || ((Data(e.DataInizio) ?? DateTime.MinValue) <= alla && (e.DataFine == null || Data(e.DataFine) >= alla)))
                .GroupBy(e => e.Codice.Substring(0, 1))
                .Select(g => Soap.Obj(ns, "gruppo",
                    Soap.Val(ns, "codiceGruppo", g.Key),
                    Soap.Val(ns, "descrizioneGruppo", "Esenzioni " + g.Key),
                    Soap.List(ns, "elencoEsenzioni", g.Select(e => Soap.Obj(ns, "esenzione",
                        Soap.Val(ns, "codice", e.Codice),
                        Soap.Val(ns, "dataInizio", e.DataInizio),
                        Soap.Val(ns, "dataFine", e.DataFine),
                        Soap.List(ns, "elencoPrestazioniCorrelate", Enumerable.Empty<XElement>()))))));
        }

        internal static DateTime? Data(string s)
        {
            if (string.IsNullOrWhiteSpace(s)) return null;
            string[] formati = { "dd/MM/yyyy", "dd/MM/yyyy HH:mm:ss", "dd.MM.yyyy", "dd-MM-yyyy", "yyyy-MM-dd" };
            if (DateTime.TryParseExact(s.Trim(), formati, CultureInfo.InvariantCulture, DateTimeStyles.None, out var d))
                return d;
            return null;
        }
    }
}
