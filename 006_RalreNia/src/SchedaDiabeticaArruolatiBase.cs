/*
 * Reads and writes the SchedaDiabeticaArruolati table, whose rows are identified by CF together
 * with MeseArruolamento and AnnoArruolamento. base_getList can narrow the result by Codice.
 * base_getItem and base_elimina work on the three-part key, and base_Salva checks the item, looks
 * the key up, then inserts or updates. Codice, Indicatore, the two bit flags and
 * MeseDisarruolamento/AnnoDisarruolamento are plain columns that an update overwrites. Writes
 * stamp TIME_UPDATE and TIME_SINC on the server and USER_UPDATE from Global.CodiceMedicoLogin.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

/// <summary>
/// Summary description for SchedaDiabeticaArruolatiBase
/// </summary>
[System.ComponentModel.DesignerCategory("Code")]
public abstract class SchedaDiabeticaArruolatiBase
{
	/// <summary>
	/// All three key parts must match. Example: deleting (cf, 3, 2020) leaves a row for (cf, 4,
	/// 2020) untouched.
	/// </summary>
	protected bool base_elimina(string cf, int mesearruolamento, int annoarruolamento){
			SqlCommand sql = new SqlCommand(@"delete from [SchedaDiabeticaArruolati] 
				WHERE [CF] = @CF AND [MeseArruolamento] = @MeseArruolamento AND [AnnoArruolamento] = @AnnoArruolamento");
		sql.Parameters.Add("CF", SqlDbType.VarChar, 16);
		sql.Parameters.Add("MeseArruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("AnnoArruolamento", SqlDbType.Int, 4);
		sql.Parameters["CF"].Value = cf;
		sql.Parameters["MeseArruolamento"].Value = mesearruolamento;
		sql.Parameters["AnnoArruolamento"].Value = annoarruolamento;
		return (database.Execute(ref sql) != 0);
		}
	/// <summary>
	/// Returns null when the three-part key has no row, which base_Salva reads as insert; only the
	/// first row is mapped.
	/// </summary>
	protected dati_SchedaDiabeticaArruolati base_getItem(string cf, int mesearruolamento, int annoarruolamento)
	{
			SqlCommand sql = new SqlCommand(@"select * from [SchedaDiabeticaArruolati] 
				WHERE [CF] = @CF AND [MeseArruolamento] = @MeseArruolamento AND [AnnoArruolamento] = @AnnoArruolamento");
		sql.Parameters.Add("CF", SqlDbType.VarChar, 16);
		sql.Parameters.Add("MeseArruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("AnnoArruolamento", SqlDbType.Int, 4);
		sql.Parameters["CF"].Value = cf;
		sql.Parameters["MeseArruolamento"].Value = mesearruolamento;
		sql.Parameters["AnnoArruolamento"].Value = annoarruolamento;
		DataTable dt = database.getDataTableFromCmd(ref sql);
		dati_SchedaDiabeticaArruolati dato = null;
			if (dt.Rows.Count > 0) {
				dato  = drToDataField(dt.Rows[0]);
			}
		return dato;
	}
	protected List<dati_SchedaDiabeticaArruolati> base_getList(int codice)
	{
		// The 1=1 base lets the optional Codice condition be appended with a plain AND.
		SqlCommand sql = new SqlCommand(@"select * from [SchedaDiabeticaArruolati] 
				WHERE 1=1 ");
			// An int's text is never empty, so only -1 turns the filter off. Example: codice -1
			// lists every row, while codice 0 or 5 lists only rows with that Codice.
			if ( codice.ToString() != "" && codice.ToString() != "-1")
			{
				sql.CommandText += " AND [SchedaDiabeticaArruolati].Codice = @codice";
				sql.Parameters.Add("codice", SqlDbType.Int, 4);
				sql.Parameters["codice"].Value = codice;
			}
		DataTable dt = database.getDataTableFromCmd(ref sql);
		List<dati_SchedaDiabeticaArruolati> lista = new  List<dati_SchedaDiabeticaArruolati>();
			foreach (DataRow dr in dt.Rows) {
				lista.Add( drToDataField(dr) );
			}
		return lista;
	}
	private bool inserisci(dati_SchedaDiabeticaArruolati item)
	{
			SqlCommand sql = new SqlCommand(@"insert into [SchedaDiabeticaArruolati] ([Codice], [CF], [Indicatore], [Complicanze], [Arruolato], [TIME_UPDATE], [USER_UPDATE], [MeseArruolamento], [AnnoArruolamento], [MeseDisarruolamento], [AnnoDisarruolamento], [TIME_SINC])
				  VALUES (@Codice, @CF, @Indicatore, @Complicanze, @Arruolato, GETDATE(), @USER_UPDATE, @MeseArruolamento, @AnnoArruolamento, @MeseDisarruolamento, @AnnoDisarruolamento, GETDATE())");
		sql.Parameters.Add("Codice", SqlDbType.Int, 4);
		sql.Parameters.Add("CF", SqlDbType.VarChar, 16);
		sql.Parameters.Add("Indicatore", SqlDbType.VarChar, 255);
		// The two bool fields, complicanze and arruolato, go to Bit columns.
		sql.Parameters.Add("Complicanze", SqlDbType.Bit, 2);
		sql.Parameters.Add("Arruolato", SqlDbType.Bit, 2);
		sql.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sql.Parameters.Add("MeseArruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("AnnoArruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("MeseDisarruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("AnnoDisarruolamento", SqlDbType.Int, 4);
		sql.Parameters["Codice"].Value =  database.CheckNull( item.codice, "-1232356");
		sql.Parameters["CF"].Value =  database.CheckNull( item.cf, "-1232356");
		sql.Parameters["Indicatore"].Value =  database.CheckNull( item.indicatore, "-1232356");
		sql.Parameters["Complicanze"].Value =  database.CheckNull( item.complicanze, "-1232356");
		sql.Parameters["Arruolato"].Value =  database.CheckNull( item.arruolato, "-1232356");
		// USER_UPDATE comes from the current login, not from the item, and is sent as at most 6
		// characters.
		sql.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		sql.Parameters["MeseArruolamento"].Value =  database.CheckNull( item.mesearruolamento, "-1232356");
		sql.Parameters["AnnoArruolamento"].Value =  database.CheckNull( item.annoarruolamento, "-1232356");
		// base_IsValid does not require MeseDisarruolamento or AnnoDisarruolamento, so an item may
		// carry 0 in both.
		sql.Parameters["MeseDisarruolamento"].Value =  database.CheckNull( item.mesedisarruolamento, "-1232356");
		sql.Parameters["AnnoDisarruolamento"].Value =  database.CheckNull( item.annodisarruolamento, "-1232356");
			if (database.Execute(ref sql) != 0) 
			{	
				return true;
			} else {
				return false;
			}
	}
	private bool modifica(dati_SchedaDiabeticaArruolati item)
	{
			// CF, MeseArruolamento and AnnoArruolamento appear only in WHERE, so the key never
			// changes. Codice is in SET and can change, which moves the row between base_getList
			// filters.
			SqlCommand sql = new SqlCommand(@"update [SchedaDiabeticaArruolati] SET 
				[Codice] = @Codice, [Indicatore] = @Indicatore, [Complicanze] = @Complicanze, [Arruolato] = @Arruolato, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [MeseDisarruolamento] = @MeseDisarruolamento, [AnnoDisarruolamento] = @AnnoDisarruolamento, TIME_SINC = GETDATE()
				WHERE [CF] = @CF AND [MeseArruolamento] = @MeseArruolamento AND [AnnoArruolamento] = @AnnoArruolamento");
		sql.Parameters.Add("Codice", SqlDbType.Int, 4);
		sql.Parameters.Add("CF", SqlDbType.VarChar, 16);
		sql.Parameters.Add("Indicatore", SqlDbType.VarChar, 255);
		sql.Parameters.Add("Complicanze", SqlDbType.Bit, 2);
		sql.Parameters.Add("Arruolato", SqlDbType.Bit, 2);
		sql.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		sql.Parameters.Add("MeseArruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("AnnoArruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("MeseDisarruolamento", SqlDbType.Int, 4);
		sql.Parameters.Add("AnnoDisarruolamento", SqlDbType.Int, 4);
		sql.Parameters["Codice"].Value = database.CheckNull( item.codice, "-1232356");
		sql.Parameters["CF"].Value = database.CheckNull( item.cf, "-1232356");
		sql.Parameters["Indicatore"].Value = database.CheckNull( item.indicatore, "-1232356");
		sql.Parameters["Complicanze"].Value = database.CheckNull( item.complicanze, "-1232356");
		sql.Parameters["Arruolato"].Value = database.CheckNull( item.arruolato, "-1232356");
		sql.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		sql.Parameters["MeseArruolamento"].Value = database.CheckNull( item.mesearruolamento, "-1232356");
		sql.Parameters["AnnoArruolamento"].Value = database.CheckNull( item.annoarruolamento, "-1232356");
		sql.Parameters["MeseDisarruolamento"].Value = database.CheckNull( item.mesedisarruolamento, "-1232356");
		sql.Parameters["AnnoDisarruolamento"].Value = database.CheckNull( item.annodisarruolamento, "-1232356");
			if (database.Execute(ref sql) != 0) 
			{
				return true;
			} else {
				return false;
			}
	}
	private dati_SchedaDiabeticaArruolati drToDataField(DataRow dr)
	{
			dati_SchedaDiabeticaArruolati d = new dati_SchedaDiabeticaArruolati();
		// Each numeric or bit column is read only when non-NULL, so NULL leaves 0 or false, while
		// NULL CF or Indicatore becomes "".
		if (dr["Codice"] != DBNull.Value) d.codice = Convert.ToInt32(dr["Codice"]);
		d.cf = dr["CF"].ToString();
		d.indicatore = dr["Indicatore"].ToString();
		if (dr["Complicanze"] != DBNull.Value) d.complicanze = Convert.ToBoolean(dr["Complicanze"]);
		if (dr["Arruolato"] != DBNull.Value) d.arruolato = Convert.ToBoolean(dr["Arruolato"]);
		// A NULL MeseArruolamento or AnnoArruolamento maps to 0, and base_IsValid rejects that if
		// the item is saved back.
		if (dr["MeseArruolamento"] != DBNull.Value) d.mesearruolamento = Convert.ToInt32(dr["MeseArruolamento"]);
		if (dr["AnnoArruolamento"] != DBNull.Value) d.annoarruolamento = Convert.ToInt32(dr["AnnoArruolamento"]);
		if (dr["MeseDisarruolamento"] != DBNull.Value) d.mesedisarruolamento = Convert.ToInt32(dr["MeseDisarruolamento"]);
		if (dr["AnnoDisarruolamento"] != DBNull.Value) d.annodisarruolamento = Convert.ToInt32(dr["AnnoDisarruolamento"]);
		return d;
	}

	protected bool base_Salva(dati_SchedaDiabeticaArruolati item){
		// When the item's IsValid check fails nothing is sent and false is returned, the same
		// result as a failed write.
		if (!item.IsValid()) 
		{
				return false;
		}
		// The lookup uses the full key. The same CF with a different month or year value is
		// inserted as a new row rather than updating the old one.
		if (base_getItem(item.cf, item.mesearruolamento, item.annoarruolamento)==null) {
				return inserisci(item);
		} else {
				return modifica(item);
		}			
	}
}
