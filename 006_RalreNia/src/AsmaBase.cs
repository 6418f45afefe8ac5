/*
 * Reads, deletes and saves rows of the Asma table keyed by an integer ID, with Codice grouping
 * several readings under one code. drToDataField maps each row to dati_Asma, leaving any NULL
 * integer or date at 0 or DateTime.MinValue. base_Salva validates the item, checks through
 * base_getItem whether the ID exists and then calls the private inserisci or modifica. IDs come
 * from the caller and are written as given, and base_getList filters by exact Codice rather than
 * by substring.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Data;
using System.Data.SqlClient;

public abstract class AsmaBase
{
    protected bool base_elimina(Int32 id)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Asma] 
				WHERE [ID] = @ID");
        cmd.Parameters.Add("ID", SqlDbType.Int, 4);
        cmd.Parameters["ID"].Value = id;
        return database.Execute(ref cmd) != 0;
    }

    /// <summary>
    /// One ID gives at most one item here; no row gives null, which base_Salva reads as a new
    /// reading.
    /// </summary>
    protected dati_Asma base_getItem(Int32 id)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Asma] 
				WHERE [ID] = @ID");
        cmd.Parameters.Add("ID", SqlDbType.Int, 4);
        cmd.Parameters["ID"].Value = id;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_Asma item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }


    protected List<dati_Asma> base_getList(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Asma] 
				WHERE 1=1 ");
        // Null, empty or "-1" returns all readings. Otherwise Codice must equal the term, which is
        // cut to 16 characters.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            cmd.CommandText += " AND [Asma].Codice = @codice";
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice;
        }

        DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_Asma> lst = new List<dati_Asma>();
        foreach (DataRow item in dt.Rows)
        {
            lst.Add(drToDataField(item));
        }

        return lst;
    }

    private bool inserisci(dati_Asma item)
    {
        // ID is an explicit column in the insert, so a new reading needs an id chosen by the
        // caller; base_Salva sends an id that already exists to modifica instead.
        SqlCommand cmd = new SqlCommand(@"insert into [Asma] ([ID], [Codice], [Data], [Step], [FEV], [PEF], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@ID, @Codice, @Data, @Step, @FEV, @PEF, GETDATE(), @USER_UPDATE, GETDATE())");

        cmd.Parameters.Add("ID", SqlDbType.Int, 4);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Step", SqlDbType.Int, 4);
        cmd.Parameters.Add("FEV", SqlDbType.Int, 4);
        cmd.Parameters.Add("PEF", SqlDbType.Int, 4);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

        // Each field, the integers and the date included, is bound through database.CheckNull with
        // the same second argument; USER_UPDATE takes the login code directly.
        cmd.Parameters["ID"].Value = database.CheckNull(item.id, "-1232356");
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
        cmd.Parameters["Step"].Value = database.CheckNull(item.step, "-1232356");
        cmd.Parameters["FEV"].Value = database.CheckNull(item.fev, "-1232356");
        cmd.Parameters["PEF"].Value = database.CheckNull(item.pef, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return database.Execute(ref cmd) != 0;
    }

    private bool modifica(dati_Asma item)
    {
        // ID appears only in WHERE, so an update keeps the row's ID and may change its Codice,
        // date and values.
        SqlCommand cmd = new SqlCommand(@"update [Asma] SET 
				[Codice] = @Codice, [Data] = @Data, [Step] = @Step, [FEV] = @FEV, [PEF] = @PEF, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [ID] = @ID");
        cmd.Parameters.Add("ID", SqlDbType.Int, 4);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Step", SqlDbType.Int, 4);
        cmd.Parameters.Add("FEV", SqlDbType.Int, 4);
        cmd.Parameters.Add("PEF", SqlDbType.Int, 4);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

        cmd.Parameters["ID"].Value = database.CheckNull(item.id, "-1232356");
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
        cmd.Parameters["Step"].Value = database.CheckNull(item.step, "-1232356");
        cmd.Parameters["FEV"].Value = database.CheckNull(item.fev, "-1232356");
        cmd.Parameters["PEF"].Value = database.CheckNull(item.pef, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return database.Execute(ref cmd) != 0;
    }

    private dati_Asma drToDataField(DataRow dr)
    {
        dati_Asma item = new dati_Asma();
        // Each nullable column is checked against DBNull first, since Convert.ToInt32 and
        // Convert.ToDateTime throw on DBNull.Value.
        if (dr["ID"] != DBNull.Value)
        {
            item.id = Convert.ToInt32(dr["ID"]);
        }
        item.codice = dr["Codice"].ToString();
        if (dr["Data"] != DBNull.Value)
        {
            item.data = Convert.ToDateTime(dr["Data"]);
        }
        if (dr["Step"] != DBNull.Value)
        {
            item.step = Convert.ToInt32(dr["Step"]);
        }
        if (dr["FEV"] != DBNull.Value)
        {
            item.fev = Convert.ToInt32(dr["FEV"]);
        }
        if (dr["PEF"] != DBNull.Value)
        {
            item.pef = Convert.ToInt32(dr["PEF"]);
        }
        return item;
    }

    /// <summary>
    /// Returns false before any query when IsValid fails; otherwise the result of the insert or
    /// update picked by the ID lookup.
    /// </summary>
    protected bool base_Salva(dati_Asma item)
    {
        // validazione dati
        if (!item.IsValid()) { return false; }

        // determino se aggiungere o modificare
        if (base_getItem(item.id) == null)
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
/// Plain carrier for one reading; the integer and date properties cannot hold null, so absent
/// values read as 0 or DateTime.MinValue.
/// </summary>
public abstract class dati_AsmaBase
{
    public virtual int id { get; set; }
    public virtual string codice { get; set; }
    public virtual DateTime data { get; set; }
    public virtual int step { get; set; }
    public virtual int fev { get; set; }
    public virtual int pef { get; set; }

    protected bool base_IsValid()
    {
        // Both rules must hold: id 0 fails even with codice "X1", and a null or empty codice fails
        // even with id 5.
        if (id == 0 || string.IsNullOrEmpty(string.Concat(codice))) { return false; }

        return true;
    }
}
