// Stand-in for the regional SIST web services: what the services have received and keep between calls
// (operators' patients, exemptions, prescriptions, consents, FSE documents), held in memory.
namespace SistStandIn
{
    public class SistState
    {
        /// <summary>Region code (3 digits) and the ASL code the operators belong to.</summary>
        public readonly string Regione = Environment.GetEnvironmentVariable("SIST_REGIONE") ?? "160";
        public readonly string Asl = Environment.GetEnvironmentVariable("SIST_ASL") ?? "101";

        public class Assistito
        {
            public string CodFiscale, Nome, Cognome, DataNascita, Sesso, Indirizzo, Comune, AslResidenza;
            public string DataInizioScelta, DataRevoca, CodMotivoRevoca;
        }

        public class Esenzione
        {
            public string Codice, DataInizio, DataFine;
        }

        public class Prescrizione
        {
            public string Nre, CodAutenticazione, CfMedico, CfPaziente, TipoRicetta, Stato;
            public bool Visibile;
            public byte[] Cda;
        }

        public class Consensi
        {
            public string Informativa = "none";
            public readonly List<(string Id, string Name, string Value, string Date)> Lista = new List<(string, string, string, string)>
            {
                ("C1", "Alimentazione", "none", null),
                ("C2", "Consultazione", "none", null),
                ("C3", "Pregresso", "none", null),
            };
        }

        public class Documento
        {
            public string Id, Nodo, CfPaziente, CfAutore, Nome, Stato, Tipo, Creato;
            public bool Oscurato;
            public byte[] Contenuto;
        }

        /// <summary>Doctor's CF → patients (by CF) that the doctor has dealt with.</summary>
        public readonly Dictionary<string, Dictionary<string, Assistito>> Assistiti = new Dictionary<string, Dictionary<string, Assistito>>(StringComparer.OrdinalIgnoreCase);
        /// <summary>Patient's CF → exemptions seen in the prescriptions.</summary>
        public readonly Dictionary<string, List<Esenzione>> Esenzioni = new Dictionary<string, List<Esenzione>>(StringComparer.OrdinalIgnoreCase);
        public readonly Dictionary<string, Prescrizione> Prescrizioni = new Dictionary<string, Prescrizione>(StringComparer.OrdinalIgnoreCase);
        public readonly Dictionary<string, Consensi> Consenso = new Dictionary<string, Consensi>(StringComparer.OrdinalIgnoreCase);
        public readonly Dictionary<string, Documento> Documenti = new Dictionary<string, Documento>();
        public long UltimoNre;
        public long UltimoDocumento;

        public Consensi ConsensiDi(string cf)
        {
            if (!Consenso.TryGetValue(cf, out var c))
                Consenso[cf] = c = new Consensi();
            return c;
        }
    }
}
