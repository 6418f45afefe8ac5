/*
 * Stores and reads rows of the Depressione table, each identified by a code together with a year
 * and carrying fifteen bit columns plus an integer Valutazione. Callers go through base_Salva,
 * which checks the item, looks it up with base_getItem and then runs either inserisci or modifica,
 * so a second save for the same code and year overwrites the first. drToDataField is the single
 * place that turns a result row into a dati_Depressione, shared by the single-item and list
 * readers. All values reach the SQL as parameters, and each write reports success as a nonzero
 * result from database.Execute.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract, so these members are reached through a derived class; the protected base_ methods are
/// the entry points, while inserisci, modifica and drToDataField stay private.
/// </summary>
public abstract class DepressioneBase
{
	/// <summary>
	/// Returns true only when database.Execute yields a nonzero value for this delete.
	/// </summary>
	protected bool base_elimina( string codice,  int anno)
	{
		var cmd = new SqlCommand(@"delete from [Depressione] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = codice;
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4).Value = anno;
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Uses the same code-and-year key as base_elimina and base_Salva. Only the first returned row
	/// is mapped, and null means no match, which base_Salva relies on to choose insert over update.
	/// </summary>
	protected dati_Depressione base_getItem(string codice, int anno)
	{
		var cmd = new SqlCommand(@"select * from [Depressione] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = codice;
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4).Value = anno;

		var dt = database.getDataTableFromCmd(ref cmd);
		dati_Depressione item = null;
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}

	/// <summary>
	/// A null, empty or "-1" codice lists every row. Otherwise codice must equal the stored code,
	/// so "12" does not return "A12B".
	/// </summary>
	protected List<dati_Depressione> base_getList(string codice)
	{
		// The constant 1=1 condition lets the optional code filter be appended with a plain AND
		// whether or not it is used.
		var cmd = new SqlCommand(@"select * from [Depressione] 
				WHERE 1=1 ");
		
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            // The value is a parameter, so it never enters the command text.
            cmd.CommandText += " AND [Depressione].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16).Value = codice;
        }

		var dt = database.getDataTableFromCmd(ref cmd);
		var list = new List<dati_Depressione>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
		return list;
	}

	/// <summary>
	/// Both TIME_UPDATE and TIME_SINC take the server's GETDATE() rather than a client time, and
	/// USER_UPDATE comes from Global.CodiceMedicoLogin, not from the item.
	/// </summary>
	private bool inserisci(dati_Depressione item)
	{
		var cmd = new SqlCommand(@"insert into [Depressione] ([Codice], [1], [2], [3], [4], [5], [6], [7], [8], [9], [10], [11], [12], [13], [14], [15], [Valutazione], [TIME_UPDATE], [USER_UPDATE], [Anno], [TIME_SINC])
				  VALUES (@Codice, @1, @2, @3, @4, @5, @6, @7, @8, @9, @10, @11, @12, @13, @14, @15, @Valutazione, GETDATE(), @USER_UPDATE, @Anno, GETDATE())");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = database.CheckNull(item.codice, "-1232356");
		// The numeric column names [1] to [15] must be bracketed in the SQL; each maps one-to-one
		// to field1 to field15 as a bit parameter named by the same number.
		cmd.Parameters.Add("1", SqlDbType.Bit, 2).Value = database.CheckNull(item.field1, "-1232356");
		cmd.Parameters.Add("2", SqlDbType.Bit, 2).Value = database.CheckNull(item.field2, "-1232356");
		cmd.Parameters.Add("3", SqlDbType.Bit, 2).Value = database.CheckNull(item.field3, "-1232356");
		cmd.Parameters.Add("4", SqlDbType.Bit, 2).Value = database.CheckNull(item.field4, "-1232356");
		cmd.Parameters.Add("5", SqlDbType.Bit, 2).Value = database.CheckNull(item.field5, "-1232356");
		cmd.Parameters.Add("6", SqlDbType.Bit, 2).Value = database.CheckNull(item.field6, "-1232356");
		cmd.Parameters.Add("7", SqlDbType.Bit, 2).Value = database.CheckNull(item.field7, "-1232356");
		cmd.Parameters.Add("8", SqlDbType.Bit, 2).Value = database.CheckNull(item.field8, "-1232356");
		cmd.Parameters.Add("9", SqlDbType.Bit, 2).Value = database.CheckNull(item.field9, "-1232356");
		cmd.Parameters.Add("10", SqlDbType.Bit, 2).Value = database.CheckNull(item.field10, "-1232356");
		cmd.Parameters.Add("11", SqlDbType.Bit, 2).Value = database.CheckNull(item.field11, "-1232356");
		cmd.Parameters.Add("12", SqlDbType.Bit, 2).Value = database.CheckNull(item.field12, "-1232356");
		cmd.Parameters.Add("13", SqlDbType.Bit, 2).Value = database.CheckNull(item.field13, "-1232356");
		cmd.Parameters.Add("14", SqlDbType.Bit, 2).Value = database.CheckNull(item.field14, "-1232356");
		cmd.Parameters.Add("15", SqlDbType.Bit, 2).Value = database.CheckNull(item.field15, "-1232356");
		cmd.Parameters.Add("Valutazione", SqlDbType.Int, 4).Value = database.CheckNull(item.valutazione, "-1232356");
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6).Value = Global.CodiceMedicoLogin;
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4).Value = database.CheckNull(item.anno, "-1232356");
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Codice and Anno appear only in the WHERE clause, so the key of a stored row never changes
	/// here; saving an item under another year goes through inserisci and leaves the old row in
	/// place.
	/// </summary>
	private bool modifica(dati_Depressione item)
	{
		var cmd = new SqlCommand(@"update [Depressione] SET 
				[1] = @1, [2] = @2, [3] = @3, [4] = @4, [5] = @5, [6] = @6, [7] = @7, [8] = @8, [9] = @9, [10] = @10, [11] = @11, [12] = @12, [13] = @13, [14] = @14, [15] = @15, [Valutazione] = @Valutazione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16).Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters.Add("1", SqlDbType.Bit, 2).Value = database.CheckNull(item.field1, "-1232356");
		cmd.Parameters.Add("2", SqlDbType.Bit, 2).Value = database.CheckNull(item.field2, "-1232356");
		cmd.Parameters.Add("3", SqlDbType.Bit, 2).Value = database.CheckNull(item.field3, "-1232356");
		cmd.Parameters.Add("4", SqlDbType.Bit, 2).Value = database.CheckNull(item.field4, "-1232356");
		cmd.Parameters.Add("5", SqlDbType.Bit, 2).Value = database.CheckNull(item.field5, "-1232356");
		cmd.Parameters.Add("6", SqlDbType.Bit, 2).Value = database.CheckNull(item.field6, "-1232356");
		cmd.Parameters.Add("7", SqlDbType.Bit, 2).Value = database.CheckNull(item.field7, "-1232356");
		cmd.Parameters.Add("8", SqlDbType.Bit, 2).Value = database.CheckNull(item.field8, "-1232356");
		cmd.Parameters.Add("9", SqlDbType.Bit, 2).Value = database.CheckNull(item.field9, "-1232356");
		cmd.Parameters.Add("10", SqlDbType.Bit, 2).Value = database.CheckNull(item.field10, "-1232356");
		cmd.Parameters.Add("11", SqlDbType.Bit, 2).Value = database.CheckNull(item.field11, "-1232356");
		cmd.Parameters.Add("12", SqlDbType.Bit, 2).Value = database.CheckNull(item.field12, "-1232356");
		cmd.Parameters.Add("13", SqlDbType.Bit, 2).Value = database.CheckNull(item.field13, "-1232356");
		cmd.Parameters.Add("14", SqlDbType.Bit, 2).Value = database.CheckNull(item.field14, "-1232356");
		cmd.Parameters.Add("15", SqlDbType.Bit, 2).Value = database.CheckNull(item.field15, "-1232356");
		cmd.Parameters.Add("Valutazione", SqlDbType.Int, 4).Value = database.CheckNull(item.valutazione, "-1232356");
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6).Value = Global.CodiceMedicoLogin;
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4).Value = database.CheckNull(item.anno, "-1232356");
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Reads columns by name, so the select * queries must return Codice, 1 to 15, Valutazione and
	/// Anno. A NULL bit column leaves its field at false and a NULL Valutazione or Anno leaves 0,
	/// so after mapping NULL cannot be told apart from false or zero.
	/// </summary>
	private dati_Depressione drToDataField(DataRow dr)
	{
		var item = new dati_Depressione();
        
		// Codice is read through ToString without the DBNull check the other columns get.
		item.codice = dr["Codice"].ToString();
        if (dr["1"] != DBNull.Value)
        {
            item.field1 = Convert.ToBoolean(dr["1"]);
        }
        if (dr["2"] != DBNull.Value)
        {
            item.field2 = Convert.ToBoolean(dr["2"]);
        }
        if (dr["3"] != DBNull.Value)
        {
            item.field3 = Convert.ToBoolean(dr["3"]);
        }
        if (dr["4"] != DBNull.Value)
        {
            item.field4 = Convert.ToBoolean(dr["4"]);
        }
        if (dr["5"] != DBNull.Value)
        {
            item.field5 = Convert.ToBoolean(dr["5"]);
        }
        if (dr["6"] != DBNull.Value)
        {
            item.field6 = Convert.ToBoolean(dr["6"]);
        }
        if (dr["7"] != DBNull.Value)
        {
            item.field7 = Convert.ToBoolean(dr["7"]);
        }
        if (dr["8"] != DBNull.Value)
        {
            item.field8 = Convert.ToBoolean(dr["8"]);
        }
        if (dr["9"] != DBNull.Value)
        {
            item.field9 = Convert.ToBoolean(dr["9"]);
        }
        if (dr["10"] != DBNull.Value)
        {
            item.field10 = Convert.ToBoolean(dr["10"]);
        }
        if (dr["11"] != DBNull.Value)
        {
            item.field11 = Convert.ToBoolean(dr["11"]);
        }
        if (dr["12"] != DBNull.Value)
        {
            item.field12 = Convert.ToBoolean(dr["12"]);
        }
        if (dr["13"] != DBNull.Value)
        {
            item.field13 = Convert.ToBoolean(dr["13"]);
        }
        if (dr["14"] != DBNull.Value)
        {
            item.field14 = Convert.ToBoolean(dr["14"]);
        }
        if (dr["15"] != DBNull.Value)
        {
            item.field15 = Convert.ToBoolean(dr["15"]);
        }
        if (dr["Valutazione"] != DBNull.Value)
        {
            item.valutazione = Convert.ToInt32(dr["Valutazione"]);
        }
		// A NULL Anno yields anno 0, the value the check in dati_DepressioneBase rejects.
		if (dr["Anno"] != DBNull.Value)
        {
            item.anno = Convert.ToInt32(dr["Anno"]);
        }
		return item;
	}

	/// <summary>
	/// Returns false without touching the database when IsValid fails. Otherwise it inserts when no
	/// row has this code and year and updates when one does; saving code X for year 2020 twice runs
	/// inserisci and then modifica on the same row.
	/// </summary>
	protected bool base_Salva(dati_Depressione item)
	{
		if (!item.IsValid())
		{
			return false;
		}

		if (base_getItem(item.codice, item.anno) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
