/*
 * Reads and writes rows of the Rubrica table through the shared database helper, and maps each row
 * to a dati_Rubrica keyed by UID. Derived classes call base_getItem, base_getList, base_elimina
 * and base_Salva. base_Salva checks the item, looks it up by UID, then calls the private inserisci
 * or modifica. Both writes set TIME_UPDATE and TIME_SINC from the server clock and USER_UPDATE
 * from Global.CodiceMedicoLogin.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

/// <summary>
/// Summary description for RubricaBase
/// </summary>
[System.ComponentModel.DesignerCategory("Code")]
public abstract class RubricaBase
{
	/// <summary>
	/// Deletes by UID and reports success only when database.Execute returns a nonzero result.
	/// </summary>
	protected bool base_elimina(System.Guid uid){
			SqlCommand sql = new SqlCommand(@"delete from [Rubrica] 
				WHERE [UID] = @UID");
		sql.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		sql.Parameters["UID"].Value = uid;
		return (database.Execute(ref sql) != 0);
		}
	/// <summary>
	/// Maps only the first matching row, or returns null when no row has that UID; base_Salva
	/// relies on that null to choose insert.
	/// </summary>
	protected dati_Rubrica base_getItem(System.Guid uid)
	{
			SqlCommand sql = new SqlCommand(@"select * from [Rubrica] 
				WHERE [UID] = @UID");
		sql.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		sql.Parameters["UID"].Value = uid;
		DataTable dt = database.getDataTableFromCmd(ref sql);
		dati_Rubrica dato = null;
			if (dt.Rows.Count > 0) {
				dato  = drToDataField(dt.Rows[0]);
			}
		return dato;
	}
	protected List<dati_Rubrica> base_getList()
	{
		// WHERE 1=1 selects every row and leaves room for appended AND clauses; an empty table
		// yields an empty list, not null.
		SqlCommand sql = new SqlCommand(@"select * from [Rubrica] 
				WHERE 1=1 ");
		DataTable dt = database.getDataTableFromCmd(ref sql);
		List<dati_Rubrica> lista = new  List<dati_Rubrica>();
			foreach (DataRow dr in dt.Rows) {
				lista.Add( drToDataField(dr) );
			}
		return lista;
	}
	private bool inserisci(dati_Rubrica item)
	{
			SqlCommand sql = new SqlCommand(@"insert into [Rubrica] ([UID], [Nome], [Cognome], [Indirizzo], [Tel], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Nome, @Cognome, @Indirizzo, @Tel, GETDATE(), @USER_UPDATE, GETDATE())");
		sql.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		// Size caps how much of each string is sent, so a 90-character Nome reaches the server as
		// its first 70 characters.
		sql.Parameters.Add("Nome", SqlDbType.VarChar, 70);
		sql.Parameters.Add("Cognome", SqlDbType.VarChar, 70);
		sql.Parameters.Add("Indirizzo", SqlDbType.VarChar, 255);
		sql.Parameters.Add("Tel", SqlDbType.VarChar, 50);
		sql.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sql.Parameters["UID"].Value =  database.CheckNull( item.uid, "-1232356");
		sql.Parameters["Nome"].Value =  database.CheckNull( item.nome, "-1232356");
		sql.Parameters["Cognome"].Value =  database.CheckNull( item.cognome, "-1232356");
		sql.Parameters["Indirizzo"].Value =  database.CheckNull( item.indirizzo, "-1232356");
		sql.Parameters["Tel"].Value =  database.CheckNull( item.tel, "-1232356");
		// The writer comes from Global.CodiceMedicoLogin, not from the item, and is sent as at
		// most 6 characters.
		sql.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			if (database.Execute(ref sql) != 0) 
			{	
				return true;
			} else {
				return false;
			}
	}
	private bool modifica(dati_Rubrica item)
	{
			// UID appears only in the WHERE clause, so an update can rewrite every other column
			// but never the key.
			SqlCommand sql = new SqlCommand(@"update [Rubrica] SET 
				[Nome] = @Nome, [Cognome] = @Cognome, [Indirizzo] = @Indirizzo, [Tel] = @Tel, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		sql.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		sql.Parameters.Add("Nome", SqlDbType.VarChar, 70);
		sql.Parameters.Add("Cognome", SqlDbType.VarChar, 70);
		sql.Parameters.Add("Indirizzo", SqlDbType.VarChar, 255);
		sql.Parameters.Add("Tel", SqlDbType.VarChar, 50);
		sql.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sql.Parameters["UID"].Value = database.CheckNull( item.uid, "-1232356");
		sql.Parameters["Nome"].Value = database.CheckNull( item.nome, "-1232356");
		sql.Parameters["Cognome"].Value = database.CheckNull( item.cognome, "-1232356");
		sql.Parameters["Indirizzo"].Value = database.CheckNull( item.indirizzo, "-1232356");
		sql.Parameters["Tel"].Value = database.CheckNull( item.tel, "-1232356");
		sql.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			if (database.Execute(ref sql) != 0) 
			{
				return true;
			} else {
				return false;
			}
	}
	private dati_Rubrica drToDataField(DataRow dr)
	{
			dati_Rubrica d = new dati_Rubrica();
		// A NULL UID leaves uid at Guid.Empty, which base_IsValid rejects if the item is saved
		// back.
		if (dr["UID"] != DBNull.Value) d.uid = Guid.Parse(dr["UID"].ToString());
		// DBNull.ToString gives an empty string, so NULL text columns come back as "" rather than
		// null.
		d.nome = dr["Nome"].ToString();
		d.cognome = dr["Cognome"].ToString();
		d.indirizzo = dr["Indirizzo"].ToString();
		d.tel = dr["Tel"].ToString();
		return d;
	}

	protected bool base_Salva(dati_Rubrica item){
		// When the item's IsValid check fails nothing is sent, so false here means invalid input,
		// not a failed write.
		if (!item.IsValid()) 
		{
				return false;
		}
		// A read decides the branch: an existing UID becomes an UPDATE and an unknown UID an
		// INSERT.
		if (base_getItem(item.uid)==null) {
				return inserisci(item);
		} else {
				return modifica(item);
		}			
	}
}
