/*
 * Keeps rows of the DiagnosiPersonalizzate table, each keyed by a Guid UID and holding ICD9CM and
 * DESCRIZIONE text. base_Salva checks the item, probes for an existing row through base_getItem
 * and then inserts or updates. drToDataField turns rows back into dati_DiagnosiPersonalizzate for
 * both the single lookup and the list.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class DiagnosiPersonalizzateBase
{
	protected bool base_elimina(Guid uid)
	{
		var cmd = new SqlCommand(@"delete from [DiagnosiPersonalizzate] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16).Value = uid;
		return database.Execute(ref cmd) != 0;
	}

	protected dati_DiagnosiPersonalizzate base_getItem(Guid uid)
	{
		var cmd = new SqlCommand(@"select * from [DiagnosiPersonalizzate] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16).Value = uid;

		var dt = database.getDataTableFromCmd(ref cmd);
		dati_DiagnosiPersonalizzate item = null;
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}

	/// <summary>
	/// Takes no filter, so nothing is ever appended after WHERE 1=1 and the whole table comes back
	/// in whatever order the server returns it.
	/// </summary>
	protected List<dati_DiagnosiPersonalizzate> base_getList()
	{
		var cmd = new SqlCommand(@"select * from [DiagnosiPersonalizzate] 
				WHERE 1=1 ");

		var dt = database.getDataTableFromCmd(ref cmd);
		var list = new List<dati_DiagnosiPersonalizzate>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}

	/// <summary>
	/// The UID is supplied by the item, not generated by the SQL, and both audit times come from
	/// the server's GETDATE().
	/// </summary>
	private bool inserisci(dati_DiagnosiPersonalizzate item)
	{
		var cmd = new SqlCommand(@"insert into [DiagnosiPersonalizzate] ([UID], [ICD9CM], [DESCRIZIONE], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @ICD9CM, @DESCRIZIONE, GETDATE(), @USER_UPDATE, GETDATE())");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16).Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 50).Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters.Add("DESCRIZIONE", SqlDbType.VarChar, 255).Value = database.CheckNull(item.descrizione, "-1232356");
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6).Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Only ICD9CM, DESCRIZIONE and the audit columns change; UID serves as the key in the WHERE
	/// clause.
	/// </summary>
	private bool modifica(dati_DiagnosiPersonalizzate item)
	{
		var cmd = new SqlCommand(@"update [DiagnosiPersonalizzate] SET 
				[ICD9CM] = @ICD9CM, [DESCRIZIONE] = @DESCRIZIONE, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16).Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 50).Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters.Add("DESCRIZIONE", SqlDbType.VarChar, 255).Value = database.CheckNull(item.descrizione, "-1232356");
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6).Value = Global.CodiceMedicoLogin;
		return database.Execute(ref cmd) != 0;
	}

	private dati_DiagnosiPersonalizzate drToDataField(DataRow dr)
	{
		var item = new dati_DiagnosiPersonalizzate();
        
        // A NULL UID leaves uid at Guid.Empty; a stored value is parsed from its string form
        // rather than cast.
        if (dr["UID"] != DBNull.Value)
        {
            item.uid = Guid.Parse(dr["UID"].ToString());
        }
		item.icd9cm = dr["ICD9CM"].ToString();
		item.descrizione = dr["DESCRIZIONE"].ToString();
		return item;
	}

	/// <summary>
	/// Returns false before any query when IsValid fails, then inserts when the UID is not stored
	/// yet and updates when it is.
	/// </summary>
	protected bool base_Salva(dati_DiagnosiPersonalizzate item)
	{
		if (!item.IsValid())
		{
			return false;
		}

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
