// Stand-in for the vendor's "Kloud" service (rest of AggiornamentoService.cs): the permissions of the doctors' groups.
// A doctor's data go only to the doctors he has allowed: the GruppiPermessi table he sends with his own data (rows
// CodiceMedicoTitolare = him, CodiceMedicoPermesso = the colleague). When a doctor receives his own data he is also told
// his group: "Gruppo" (the doctors who allowed him, with their names as sent in their billing data) and
// "Gest_GruppiPermessi" (those permission rows), which the program writes into its datibase.Gruppi / GruppiPermessi.
using System.Data;

namespace AggiornamentoStandIn
{
    public static partial class AggiornamentoService
    {
        /// <summary>True when the doctor <paramref name="dati"/> lets <paramref name="richiedente"/> receive his data.</summary>
        static bool Permesso(string dati, string richiedente)
        {
            if (string.Equals(dati, richiedente, StringComparison.OrdinalIgnoreCase)) return true;
            return Permessi(Cartella(dati)).Any(p => string.Equals(p.Permesso, richiedente, StringComparison.OrdinalIgnoreCase));
        }

        static IEnumerable<(string Titolare, string Permesso)> Permessi(string dir)
        {
            DataTable t = Carica(dir, "GruppiPermessi");
            if (t == null || !t.Columns.Contains("CodiceMedicoTitolare") || !t.Columns.Contains("CodiceMedicoPermesso")) yield break;
            foreach (DataRow r in t.Rows)
                yield return (r["CodiceMedicoTitolare"].ToString(), r["CodiceMedicoPermesso"].ToString());
        }

        static DataSet NonPermesso(string dati, string richiedente)
        {
            return Messaggio("Il medico " + dati + " non ha autorizzato il medico " + richiedente + " a ricevere i propri dati.");
        }

        /// <summary>Adds to the doctor's own data the group he belongs to.</summary>
        static DataSet ConGruppo(DataSet ds, string cod)
        {
            var gruppo = new DataTable("Gruppo");
            gruppo.Columns.Add("CodMed"); gruppo.Columns.Add("Medico");
            var permessi = new DataTable("Gest_GruppiPermessi");
            permessi.Columns.Add("CodiceMedicoTitolare"); permessi.Columns.Add("CodiceMedicoPermesso");
            foreach (string dir in Directory.GetDirectories(Data).OrderBy(x => x, StringComparer.Ordinal))
            {
                string altro = Path.GetFileName(dir);
                if (string.Equals(altro, cod, StringComparison.OrdinalIgnoreCase)) continue;
                var concessi = Permessi(dir).Where(p => string.Equals(p.Permesso, cod, StringComparison.OrdinalIgnoreCase)).ToList();
                if (concessi.Count == 0) continue;
                DataTable f = Carica(dir, "Fatturazione");
                gruppo.Rows.Add(altro, f != null && f.Rows.Count > 0 ? f.Rows[0][0].ToString() : altro);
                foreach (var p in concessi) permessi.Rows.Add(p.Titolare, p.Permesso);
            }
            ds.Tables.Add(gruppo);
            ds.Tables.Add(permessi);
            return ds;
        }
    }
}
