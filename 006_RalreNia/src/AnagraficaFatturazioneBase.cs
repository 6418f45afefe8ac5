/*
 * Reads, deletes and saves rows of the AnagraficaFatturazione table keyed by Codice, turning each
 * row into a dati_AnagraficaFatturazione through drToDataField. base_Salva validates the item,
 * then calls base_getItem to choose between the private inserisci and modifica, so a Codice with
 * no row is inserted and an existing one is overwritten. Each write stamps TIME_UPDATE and
 * TIME_SINC with the server's GETDATE() and USER_UPDATE with Global.CodiceMedicoLogin. The data
 * base class carries the seven text fields and a check that needs a non-empty codice.
 */
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Members carry the base_ prefix and are protected, for a derived class to expose; inserisci and
/// modifica stay private and are reached only through base_Salva.
/// </summary>
public abstract class AnagraficaFatturazioneBase
{
    protected bool base_elimina(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [AnagraficaFatturazione] 
				WHERE [Codice] = @Codice");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters["Codice"].Value = codice;
        // Returns true only when database.Execute returns a non-zero value.
        return database.Execute(ref cmd) != 0;
    }

    protected dati_AnagraficaFatturazione base_getItem(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [AnagraficaFatturazione] 
				WHERE [Codice] = @Codice");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters["Codice"].Value = codice;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_AnagraficaFatturazione item = null;
        // No matching row yields null, which base_Salva takes as the signal to insert; if several
        // rows matched, only the first would be mapped.
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }


    protected List<dati_AnagraficaFatturazione> base_getList(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [AnagraficaFatturazione] 
				WHERE 1=1 ");
        // Null, empty or "-1" leaves the filter off and returns every row. Any other term is
        // matched as a substring, so "AB" finds both "AB01" and "XAB"; % and _ inside the term
        // keep their LIKE meaning.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            cmd.CommandText += " AND [AnagraficaFatturazione].Codice LIKE '%' + @codice + '%'";
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice;
        }

        DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_AnagraficaFatturazione> lst = new List<dati_AnagraficaFatturazione>();
        foreach (DataRow item in dt.Rows)
        {
            lst.Add(drToDataField(item));
        }

        return lst;
    }

    private bool inserisci(dati_AnagraficaFatturazione item)
    {
        // All columns except the three audit ones come from the item; TIME_UPDATE and TIME_SINC
        // take the database server's clock, not the caller's.
        SqlCommand cmd = new SqlCommand(@"insert into [AnagraficaFatturazione] ([Codice], [RagioneSociale], [CF], [PIVA], [Indirizzo], [Cap], [Citta], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @RagioneSociale, @CF, @PIVA, @Indirizzo, @Cap, @Citta, GETDATE(), @USER_UPDATE, GETDATE())");

        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("RagioneSociale", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("PIVA", SqlDbType.VarChar, 11);
        cmd.Parameters.Add("Indirizzo", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Cap", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Citta", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

        // Each item field goes through database.CheckNull with the same second argument before it
        // is bound; the login code for USER_UPDATE is bound as it is.
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["RagioneSociale"].Value = database.CheckNull(item.ragionesociale, "-1232356");
        cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
        cmd.Parameters["PIVA"].Value = database.CheckNull(item.piva, "-1232356");
        cmd.Parameters["Indirizzo"].Value = database.CheckNull(item.indirizzo, "-1232356");
        cmd.Parameters["Cap"].Value = database.CheckNull(item.cap, "-1232356");
        cmd.Parameters["Citta"].Value = database.CheckNull(item.citta, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return database.Execute(ref cmd) != 0;
    }

    private bool modifica(dati_AnagraficaFatturazione item)
    {
        // Codice is the key in WHERE and does not appear in SET, so an update never renames a row.
        SqlCommand cmd = new SqlCommand(@"update [AnagraficaFatturazione] SET 
				[RagioneSociale] = @RagioneSociale, [CF] = @CF, [PIVA] = @PIVA, [Indirizzo] = @Indirizzo, [Cap] = @Cap, [Citta] = @Citta, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice");
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("RagioneSociale", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("PIVA", SqlDbType.VarChar, 11);
        cmd.Parameters.Add("Indirizzo", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Cap", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Citta", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["RagioneSociale"].Value = database.CheckNull(item.ragionesociale, "-1232356");
        cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");
        cmd.Parameters["PIVA"].Value = database.CheckNull(item.piva, "-1232356");
        cmd.Parameters["Indirizzo"].Value = database.CheckNull(item.indirizzo, "-1232356");
        cmd.Parameters["Cap"].Value = database.CheckNull(item.cap, "-1232356");
        cmd.Parameters["Citta"].Value = database.CheckNull(item.citta, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return database.Execute(ref cmd) != 0;
    }

    private dati_AnagraficaFatturazione drToDataField(DataRow dr)
    {
        dati_AnagraficaFatturazione item = new dati_AnagraficaFatturazione();
        // DBNull.ToString() gives an empty string, so a NULL column comes back as "" and never as
        // null.
        item.codice = dr["Codice"].ToString();
        item.ragionesociale = dr["RagioneSociale"].ToString();
        item.cf = dr["CF"].ToString();
        item.piva = dr["PIVA"].ToString();
        item.indirizzo = dr["Indirizzo"].ToString();
        item.cap = dr["Cap"].ToString();
        item.citta = dr["Citta"].ToString();
        return item;
    }

    /// <summary>
    /// Returns false without touching the table when IsValid fails; otherwise it returns the result
    /// of the insert or the update chosen by the lookup below.
    /// </summary>
    protected bool base_Salva(dati_AnagraficaFatturazione item)
    {
        // validazione dati
        if (!item.IsValid()) { return false; }

        // determino se aggiungere o modificare
        if (base_getItem(item.codice) == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }
    }

}

/// <summary>
/// Plain carrier for one row; every property is virtual so a derived class can override it.
/// </summary>
public abstract class dati_AnagraficaFatturazioneBase
{
    public virtual string codice { get; set; }
    public virtual string ragionesociale { get; set; }
    public virtual string cf { get; set; }
    public virtual string piva { get; set; }
    public virtual string indirizzo { get; set; }
    public virtual string cap { get; set; }
    public virtual string citta { get; set; }

    protected bool base_IsValid()
    {
        // string.Concat turns a null codice into "", so null and empty both fail, while a blank "
        // " passes.
        if (string.IsNullOrEmpty(string.Concat(codice))) { return false; }

        return true;
    }
}
