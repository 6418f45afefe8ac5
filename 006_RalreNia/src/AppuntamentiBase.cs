/*
 * Reads, deletes and saves rows of the Appuntamenti table, each addressed by its Guid UID, and
 * maps them to dati_Appuntamenti through drToDataField. base_Salva validates the item and asks
 * base_getItem whether the UID already exists, then inserts or updates through the private
 * inserisci or modifica. The UID is not generated here: the caller's value goes straight into the
 * insert. base_getList filters by the non-key Codice column, and each write stamps TIME_UPDATE,
 * TIME_SINC and USER_UPDATE from the server clock and the login code.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Web;
using System.Data;
using System.Data.SqlClient;

public abstract class AppuntamentiBase
{
    protected bool base_elimina(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [Appuntamenti] 
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        return database.Execute(ref cmd) != 0;
    }

    /// <summary>
    /// Looks up by UID alone; no row gives null, which base_Salva reads as a new appointment.
    /// </summary>
    protected dati_Appuntamenti base_getItem(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Appuntamenti] 
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_Appuntamenti item = null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }


    protected List<dati_Appuntamenti> base_getList(string codice)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [Appuntamenti] 
				WHERE 1=1 ");
        // Codice is not the key here, so one term can match many appointments by substring; the
        // parameter is declared 50 characters wide, and null, empty or "-1" returns the whole
        // table.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            cmd.CommandText += " AND [Appuntamenti].Codice LIKE '%' + @codice + '%'";
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 50);
            cmd.Parameters["codice"].Value = codice;
        }

        DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_Appuntamenti> lst = new List<dati_Appuntamenti>();
        foreach (DataRow item in dt.Rows)
        {
            lst.Add(drToDataField(item));
        }

        return lst;
    }

    private bool inserisci(dati_Appuntamenti item)
    {
        // UID is written from item.uid as given, so the caller must set it before saving; once a
        // row holds that UID, a later base_Salva with it goes to modifica instead.
        SqlCommand cmd = new SqlCommand(@"insert into [Appuntamenti] ([UID], [DataOra], [Oggetto], [Descrizione], [Codice], [TIME_UPDATE], [USER_UPDATE], [Videoconferenza], [TIME_SINC])
				  VALUES (@UID, @DataOra, @Oggetto, @Descrizione, @Codice, GETDATE(), @USER_UPDATE, @Videoconferenza, GETDATE())");

        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("DataOra", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Oggetto", SqlDbType.VarChar, Int32.MaxValue);
        cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, Int32.MaxValue);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 50);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Videoconferenza", SqlDbType.VarChar, 255);


        // Every item field, the Guid and the DateTime included, goes through database.CheckNull
        // with the same second argument; USER_UPDATE takes the login code directly.
        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        cmd.Parameters["DataOra"].Value = database.CheckNull(item.dataora, "-1232356");
        cmd.Parameters["Oggetto"].Value = database.CheckNull(item.oggetto, "-1232356");
        cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["Videoconferenza"].Value = database.CheckNull(item.videoconferenza, "-1232356");

        return database.Execute(ref cmd) != 0;
    }

    private bool modifica(dati_Appuntamenti item)
    {
        // Codice is in SET here, so an update can move an appointment to another Codice; only UID
        // selects the row.
        SqlCommand cmd = new SqlCommand(@"update [Appuntamenti] SET 
				[DataOra] = @DataOra, [Oggetto] = @Oggetto, [Descrizione] = @Descrizione, [Codice] = @Codice, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Videoconferenza] = @Videoconferenza, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("DataOra", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Oggetto", SqlDbType.VarChar, Int32.MaxValue);
        cmd.Parameters.Add("Descrizione", SqlDbType.VarChar, Int32.MaxValue);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 50);
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Videoconferenza", SqlDbType.VarChar, 255);


        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        cmd.Parameters["DataOra"].Value = database.CheckNull(item.dataora, "-1232356");
        cmd.Parameters["Oggetto"].Value = database.CheckNull(item.oggetto, "-1232356");
        cmd.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["Videoconferenza"].Value = database.CheckNull(item.videoconferenza, "-1232356");

        return database.Execute(ref cmd) != 0;
    }

    private dati_Appuntamenti drToDataField(DataRow dr)
    {
        dati_Appuntamenti item = new dati_Appuntamenti();
        // A NULL UID or DataOra leaves the defaults Guid.Empty and DateTime.MinValue, while NULL
        // text columns become "".
        if (dr["UID"] != DBNull.Value)
        {
            // The column value is turned to text and parsed back, so the property gets a Guid
            // whatever type the driver returned.
            item.uid = Guid.Parse(dr["UID"].ToString());
        }
        if (dr["DataOra"] != DBNull.Value)
        {
            item.dataora = Convert.ToDateTime(dr["DataOra"]);
        }
        item.oggetto = dr["Oggetto"].ToString();
        item.descrizione = dr["Descrizione"].ToString();
        item.codice = dr["Codice"].ToString();
        item.videoconferenza = dr["Videoconferenza"].ToString();
        return item;
    }

    /// <summary>
    /// Returns false before any query when IsValid fails; otherwise the outcome of the insert or
    /// update chosen by whether base_getItem finds the UID.
    /// </summary>
    protected bool base_Salva(dati_Appuntamenti item)
    {
        // validazione dati
        if (!item.IsValid()) { return false; }

        // determino se aggiungere o modificare
        if (base_getItem(item.uid) == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }
    }

}

public abstract class dati_AppuntamentiBase
{
    public virtual Guid uid { get; set; }
    /// <summary>
    /// Non-nullable, so an appointment read from a row without DataOra shows DateTime.MinValue.
    /// </summary>
    public virtual DateTime dataora { get; set; }
    public virtual string oggetto { get; set; }
    public virtual string descrizione { get; set; }
    public virtual string codice { get; set; }
    public virtual string videoconferenza { get; set; }

    protected bool base_IsValid()
    {
        // string.Concat formats the Guid as its 36-character text, Guid.Empty included, so this
        // test passes for every uid.
        if (string.IsNullOrEmpty(string.Concat(uid))) { return false; }

        return true;
    }
}
