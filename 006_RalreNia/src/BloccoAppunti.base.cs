using System;
using System.Collections.Generic;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Linq;

///-------------------------------------------------------------------------------------------------
/// file:	DataBase\BloccoAppunti.base.cs
///
/// summary:	Implements the blocco appunti.base class
/// Questo file e' autogenerato, il codice scritto in eventuali classi
/// derivate non verra' sovrascritto quindi non dovra' essere modificato manualmente.
///-------------------------------------------------------------------------------------------------


public abstract class BloccoAppuntiBase
{
	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di delete su BloccoAppunti.
	/// param name="uid"></param>
	/// returns:	True se l'argomento viene eliminato altrimenti False.
	///-------------------------------------------------------------------------------------------------
	protected bool base_elimina(System.Guid uid)
	{
		// The result is true only when database.Execute returns a nonzero value, so a UID with no
		// matching row is expected to give false.
		SqlCommand cmd = new SqlCommand(@"delete from [BloccoAppunti] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters["UID"].Value = uid;
		return (database.Execute(ref cmd) != 0);
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su BloccoAppunti.
	/// param name="uid"></param>
	/// returns:	Una variabile di tipo dati_BloccoAppunti.
	///-------------------------------------------------------------------------------------------------
	protected dati_BloccoAppunti base_getItem(System.Guid uid)
	{
		// Returns null when no row has this UID. If several rows matched, only the first would be
		// mapped.
		SqlCommand cmd = new SqlCommand(@"select * from [BloccoAppunti] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters["UID"].Value = uid;
		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_BloccoAppunti dato = null;
		if(dt.Rows.Count > 0) {
			dato = drToDataField(dt.Rows[0]);
		}
		return dato;
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue una query di select su BloccoAppunti.
	/// returns:	List<dati_BloccoAppunti>.
	///-------------------------------------------------------------------------------------------------
	protected List<dati_BloccoAppunti> base_getList(string codice)
	{
		// The constant 1=1 lets the optional filter below be appended with AND whether or not it
		// applies.
		SqlCommand cmd = new SqlCommand(@"select * from [BloccoAppunti] 
				WHERE 1=1 ");
			// A null, empty or "-1" codice means no filter, so every row in the table is returned.
			if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
			{
				// This is an exact match: codice "123" finds only the Codice 123.
				cmd.CommandText += " AND [BloccoAppunti].Codice = @codice";
				// The value is sent as varchar(16), so longer input is cut to 16 characters before
				// matching.
				cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar,16);
				cmd.Parameters["codice"].Value = codice;
			}

		System.Data.DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_BloccoAppunti> lista = new List<dati_BloccoAppunti>();
		foreach(System.Data.DataRow dr in dt.Rows) {
			lista.Add(drToDataField(dr));
		}
		return lista;
	}

	private bool inserisci(dati_BloccoAppunti item)
	{
		// Both timestamps come from the server clock through GETDATE(), never from the client.
		SqlCommand cmd = new SqlCommand(@"insert into [BloccoAppunti] ([UID], [Codice], [Note], [CodMed], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Note, @CodMed, GETDATE(), @USER_UPDATE, GETDATE())");

		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar,16);
		// A size of int.MaxValue sends Note as varchar(max).
		cmd.Parameters.Add("Note", System.Data.SqlDbType.VarChar,int.MaxValue);
		cmd.Parameters.Add("CodMed", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		// Each item field goes through database.CheckNull with the same marker argument before
		// being bound.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
		cmd.Parameters["CodMed"].Value = database.CheckNull(item.codmed, "-1232356");
		// The author column always records the logged-in doctor from Global.CodiceMedicoLogin,
		// never a value carried on the item.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	private bool modifica(dati_BloccoAppunti item)
	{
		// UID is only matched, never set, so an update cannot move a note to another key.
		// TIME_UPDATE and TIME_SINC are refreshed on every save.
		SqlCommand cmd = new SqlCommand(@"update [BloccoAppunti] SET 
				[Codice] = @Codice, [Note] = @Note, [CodMed] = @CodMed, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier,16);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar,16);
		cmd.Parameters.Add("Note", System.Data.SqlDbType.VarChar,int.MaxValue);
		cmd.Parameters.Add("CodMed", System.Data.SqlDbType.VarChar,6);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar,6);
		// As on insert, values go through CheckNull.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
		cmd.Parameters["CodMed"].Value = database.CheckNull(item.codmed, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 

		return (database.Execute(ref cmd) != 0);
	}

	private dati_BloccoAppunti drToDataField(System.Data.DataRow dr)
	{
		dati_BloccoAppunti result = new dati_BloccoAppunti();
		// A NULL UID leaves uid at Guid.Empty.
		if(dr["UID"] != DBNull.Value) { result.uid = Guid.Parse(dr["UID"].ToString()); }
		// String columns go through ToString, so a NULL Codice, Note or CodMed reads back as an
		// empty string, not null.
		result.codice = dr["Codice"].ToString();
		result.note = dr["Note"].ToString();
		result.codmed = dr["CodMed"].ToString();
		return result;
	}

	///-------------------------------------------------------------------------------------------------
	/// summary:	Esegue un insert Into or update a BloccoAppunti se base_getItem() restituisce un valore nullo
	/// param name="item"></param>
	/// returns:	True if it succeeds, false if it fails.
	///-------------------------------------------------------------------------------------------------
	protected bool base_Salva(dati_BloccoAppunti item)
	{
		// An item that fails IsValid is rejected with false before any database call.
		if (!item.IsValid())
			return false;

		// The existence check picks the statement: no row for this UID means insert, and an
		// existing row means update.
		if (base_getItem(item.uid) == null)
			return inserisci(item);
		else
			return modifica(item);
	}
}
