// Stand-in for the vendor's "Kloud" service (rest of AggiornamentoService.cs): the permissions of the doctors' groups.
// A doctor's data go only to the doctors he has allowed: the GruppiPermessi table he sends with his own data (rows
// CodiceMedicoTitolare = him, CodiceMedicoPermesso = the colleague). When a doctor receives his own data he is also told
// his group: "Gruppo" (the doctors who allowed him, with their names as sent in their billing data) and
// "Gest_GruppiPermessi" (those permission rows), which the program writes into its datibase.Gruppi / GruppiPermessi.
// The deletions a doctor sends (MSDelete: table, key as a condition, time) are applied to the rows kept for him, so
// they are not handed back to him or his colleagues.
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

        /// <summary>Removes from the doctor's kept tables the rows his MSDelete rows name, when deleted after their last change.</summary>
        static void Cancella(string dir, DataTable msdelete)
        {
            foreach (var gruppo in msdelete.Rows.Cast<DataRow>().GroupBy(r => r[0].ToString(), StringComparer.OrdinalIgnoreCase))
            {
                DataTable t = Carica(dir, gruppo.Key);
                if (t == null) continue;
                bool cambiata = false;
                foreach (DataRow d in gruppo)
                {
                    DataRow[] righe;
                    try { righe = t.Select(d[1].ToString()); }
                    catch (Exception) { continue; }
                    foreach (DataRow r in righe)
                        if (!t.Columns.Contains("TIME_UPDATE") || !(r["TIME_UPDATE"] is DateTime tu) || !(d[2] is DateTime quando) || quando >= tu)
                        {
                            r.Delete();
                            cambiata = true;
                        }
                }
                if (!cambiata) continue;
                t.AcceptChanges();
                Salva(dir, t);
            }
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
