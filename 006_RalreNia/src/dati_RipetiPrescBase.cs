/*
 * Stores and loads RipetiPresc rows, each identified by a UID and carrying a Codice, and defines
 * dati_RipetiPrescBase as the in-memory form of one row. RipetiPrescBase sends parameterized
 * SqlCommands through the database helper and maps result rows with drToDataField. Saves go
 * through base_Salva, which validates the item, looks the UID up with base_getItem and then calls
 * inserisci or modifica. base_getList returns all rows or only those with one Codice.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;


public abstract class RipetiPrescBase
{
    protected bool base_elimina(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [RipetiPresc] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		

		cmd.Parameters["UID"].Value = uid;
		

		// True only when Execute gives a non-zero result, so an unknown UID gives false.
		return (database.Execute(ref cmd) != 0);
    }

	protected dati_RipetiPresc base_getItem(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [RipetiPresc] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		

		cmd.Parameters["UID"].Value = uid;
		

		DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_RipetiPresc recordFound = null;

        // Only the first row is mapped. Null means the UID is not stored, and base_Salva uses that
        // to choose an insert.
        if(dt.Rows.Count > 0)
        {
			recordFound = drToDataField(dt.Rows[0]);
        }

        return recordFound;
    }

	protected List<dati_RipetiPresc> base_getList(string codice)
    {		
		SqlCommand cmd = new SqlCommand(@"select * from [RipetiPresc] 
				WHERE 1=1 ");

		// Uses the same filter rule as the other lists: null, "" or "-1" returns all rows, and
		// anything else is an exact match on Codice.
		if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			cmd.CommandText += " AND [RipetiPresc].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		
		DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_RipetiPresc> lst = new List<dati_RipetiPresc>();

        foreach(DataRow dr in dt.Rows)
        {
			lst.Add(drToDataField(dr));
        }

        return lst;
    }

    private bool inserisci(dati_RipetiPresc item)
    {
		// Data and DataScad are sent as DateTime values. The audit columns are filled with
		// GETDATE() on the server and with the logged-in code from Global.CodiceMedicoLogin.
		SqlCommand cmd = new SqlCommand(@"insert into [RipetiPresc] ([UID], [Pr], [Codice], [Data], [TipoPresc], [DataScad], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Pr, @Codice, @Data, @TipoPresc, @DataScad, GETDATE(), @USER_UPDATE, GETDATE())");
														
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("TipoPresc", SqlDbType.VarChar, 1);
		cmd.Parameters.Add("DataScad", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		

		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
		cmd.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc,"-1232356");
		cmd.Parameters["DataScad"].Value = database.CheckNull(item.datascad,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		

        return (database.Execute(ref cmd) != 0);
    }

    private bool modifica(dati_RipetiPresc item)
    {
		// Because the key is UID, an update can change every other column, Codice included.
		SqlCommand cmd = new SqlCommand(@"update [RipetiPresc] SET 
				[Pr] = @Pr, [Codice] = @Codice, [Data] = @Data, [TipoPresc] = @TipoPresc, [DataScad] = @DataScad, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
														
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Data", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("TipoPresc", SqlDbType.VarChar, 1);
		cmd.Parameters.Add("DataScad", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		
		
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
		cmd.Parameters["Pr"].Value = database.CheckNull(item.pr,"-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
		cmd.Parameters["Data"].Value = database.CheckNull(item.data,"-1232356");
		cmd.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc,"-1232356");
		cmd.Parameters["DataScad"].Value = database.CheckNull(item.datascad,"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return (database.Execute(ref cmd) != 0);
    }

    private dati_RipetiPresc drToDataField(DataRow dr)
    {
        dati_RipetiPresc campo = new dati_RipetiPresc();

		// Each non-text column is converted only when present, so a NULL leaves the default:
		// Guid.Empty, 0 or DateTime.MinValue. Codice and TipoPresc use ToString and become empty
		// strings on NULL.
		if(dr["UID"] != DBNull.Value)
			campo.uid = Guid.Parse(dr["UID"].ToString());
		if(dr["Pr"] != DBNull.Value)
			campo.pr = Convert.ToInt32(dr["Pr"]);
		campo.codice = dr["Codice"].ToString();
		if(dr["Data"] != DBNull.Value)
			campo.data = Convert.ToDateTime(dr["Data"]);
		campo.tipopresc = dr["TipoPresc"].ToString();
		if(dr["DataScad"] != DBNull.Value)
			campo.datascad = Convert.ToDateTime(dr["DataScad"]);
		return campo;
    }

    protected bool base_Salva(dati_RipetiPresc item)
    {
        if(!item.IsValid()) return false;

        // The lookup runs before the write. A UID already in the table is updated, and any other
        // UID is inserted.
        if(base_getItem(item.uid) == null)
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
/// Represents one RipetiPresc row. The properties are virtual so a derived class can override them.
/// </summary>
public abstract class dati_RipetiPrescBase
{
	public virtual Guid uid { get; set; }
	public virtual int pr { get; set; }
	public virtual string codice { get; set; }
	public virtual DateTime data { get; set; }
	public virtual string tipopresc { get; set; }
	public virtual DateTime datascad { get; set; }
	
	protected bool base_IsValid()
	{
		// Valid only with a non-empty UID, a non-zero pr and a non-empty codice. For example, pr =
		// 0 fails even when the other two are set.
		if(uid == Guid.Empty || pr == 0 || string.IsNullOrEmpty(Convert.ToString(codice))) return false;
		return true;
	}
	
}
