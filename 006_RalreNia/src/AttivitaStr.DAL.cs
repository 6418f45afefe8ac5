/*
 * Reads and writes rows of the AttivitaStr table. Each row is keyed on the pair Codice and Anno
 * and holds nineteen bit flags in five groups (Tel, Ac, Tr, Far, Den) plus an integer Valutazione.
 * The methods build parameterized SqlCommands and run them through database.Execute or
 * database.getDataTableFromCmd, and drToDataField maps each returned DataRow to a
 * dati_AttivitaStr. base_Salva is the write entry point: it checks item.IsValid, asks base_getItem
 * whether the key exists, and then calls inserisci or modifica.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract base whose members are all protected or private, so a derived class has to expose these
/// operations. Its methods work on dati_AttivitaStr objects.
/// </summary>
public abstract class AttivitaStrBase
{
	#region Database Methods
	
	/// <summary>
	/// Deletes the row whose Codice and Anno both match, and reports true when database.Execute
	/// returns a nonzero value. Rows of the same code in other years are kept.
	/// </summary>
	protected bool base_elimina(string codice, int anno)
	{
		SqlCommand command = new SqlCommand(@"delete from [AttivitaStr] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		command.Parameters["Codice"].Value = codice;
		command.Parameters["Anno"].Value = anno;
		return (database.Execute(ref command) != 0);
	}
	
	/// <summary>
	/// Looks up one row by (codice, anno) and returns it mapped, or null when the table holds no
	/// such row. base_Salva uses this null to decide between insert and update. Only the first
	/// returned row is used.
	/// </summary>
	protected dati_AttivitaStr base_getItem(string codice, int anno)
	{
		SqlCommand command = new SqlCommand(@"select * from [AttivitaStr] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		command.Parameters["Codice"].Value = codice;
		command.Parameters["Anno"].Value = anno;
		DataTable dt = database.getDataTableFromCmd(ref command);
		dati_AttivitaStr t = null;
		if (dt.Rows.Count > 0)
		{
			t = drToDataField(dt.Rows[0]);
		}
		return t;
	}

	/// <summary>
	/// Lists rows of AttivitaStr. With codice null, empty or "-1", the whole table comes back.
	/// Otherwise only exact Codice matches come back, across all years, since Anno is not filtered.
	/// The result is an empty list when nothing matches.
	/// </summary>
	protected List<dati_AttivitaStr> base_getList(string codice)
	{
		// The fixed 1=1 condition lets the code filter below be appended with AND in every case.
		SqlCommand command = new SqlCommand(@"select * from [AttivitaStr] 
				WHERE 1=1 ");
		// For example, a codice of "" or "-1" leaves the command unchanged, and every row is
		// returned.
		if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// Only the code equal to the filter matches, so the rows of one patient come back.
			command.CommandText += " AND [AttivitaStr].Codice = @codice";
			command.Parameters.Add("codice", SqlDbType.VarChar, 16);
			command.Parameters["codice"].Value = codice;
		}
		DataTable dt = database.getDataTableFromCmd(ref command);
		List<dati_AttivitaStr> tList = new List<dati_AttivitaStr>();
		foreach (DataRow dr in dt.Rows)
		{
			tList.Add(drToDataField(dr));
		}
		return tList;
	}

	/// <summary>
	/// Inserts item as a new row. The two time columns come from GETDATE() on the server and
	/// USER_UPDATE from Global.CodiceMedicoLogin, so the caller cannot set them through item.
	/// </summary>
	private bool inserisci(dati_AttivitaStr item)
	{
		SqlCommand command = new SqlCommand(@"insert into [AttivitaStr] ([Codice], [Tel1], [Tel2], [Tel3], [Tel4], [Ac1], [Ac2], [Ac3], [Ac4], [Tr1], [Tr2], [Tr3], [Tr4], [Tr5], [Far1], [Far2], [Far3], [Den1], [Den2], [Den3], [Valutazione], [TIME_UPDATE], [USER_UPDATE], [Anno], [TIME_SINC])
				  VALUES (@Codice, @Tel1, @Tel2, @Tel3, @Tel4, @Ac1, @Ac2, @Ac3, @Ac4, @Tr1, @Tr2, @Tr3, @Tr4, @Tr5, @Far1, @Far2, @Far3, @Den1, @Den2, @Den3, @Valutazione, GETDATE(), @USER_UPDATE, @Anno, GETDATE())");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("Tel1", SqlDbType.Bit, 2);
		command.Parameters.Add("Tel2", SqlDbType.Bit, 2);
		command.Parameters.Add("Tel3", SqlDbType.Bit, 2);
		command.Parameters.Add("Tel4", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac1", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac2", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac3", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac4", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr1", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr2", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr3", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr4", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr5", SqlDbType.Bit, 2);
		command.Parameters.Add("Far1", SqlDbType.Bit, 2);
		command.Parameters.Add("Far2", SqlDbType.Bit, 2);
		command.Parameters.Add("Far3", SqlDbType.Bit, 2);
		command.Parameters.Add("Den1", SqlDbType.Bit, 2);
		command.Parameters.Add("Den2", SqlDbType.Bit, 2);
		command.Parameters.Add("Den3", SqlDbType.Bit, 2);
		command.Parameters.Add("Valutazione", SqlDbType.Int, 4);
		command.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		// Each property goes through database.CheckNull with one shared second argument. The
		// parameter names must match the placeholders in the SQL text, so a new column has to be
		// added in both places.
		command.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		command.Parameters["Tel1"].Value = database.CheckNull(item.tel1, "-1232356");
		command.Parameters["Tel2"].Value = database.CheckNull(item.tel2, "-1232356");
		command.Parameters["Tel3"].Value = database.CheckNull(item.tel3, "-1232356");
		command.Parameters["Tel4"].Value = database.CheckNull(item.tel4, "-1232356");
		command.Parameters["Ac1"].Value = database.CheckNull(item.ac1, "-1232356");
		command.Parameters["Ac2"].Value = database.CheckNull(item.ac2, "-1232356");
		command.Parameters["Ac3"].Value = database.CheckNull(item.ac3, "-1232356");
		command.Parameters["Ac4"].Value = database.CheckNull(item.ac4, "-1232356");
		command.Parameters["Tr1"].Value = database.CheckNull(item.tr1, "-1232356");
		command.Parameters["Tr2"].Value = database.CheckNull(item.tr2, "-1232356");
		command.Parameters["Tr3"].Value = database.CheckNull(item.tr3, "-1232356");
		command.Parameters["Tr4"].Value = database.CheckNull(item.tr4, "-1232356");
		command.Parameters["Tr5"].Value = database.CheckNull(item.tr5, "-1232356");
		command.Parameters["Far1"].Value = database.CheckNull(item.far1, "-1232356");
		command.Parameters["Far2"].Value = database.CheckNull(item.far2, "-1232356");
		command.Parameters["Far3"].Value = database.CheckNull(item.far3, "-1232356");
		command.Parameters["Den1"].Value = database.CheckNull(item.den1, "-1232356");
		command.Parameters["Den2"].Value = database.CheckNull(item.den2, "-1232356");
		command.Parameters["Den3"].Value = database.CheckNull(item.den3, "-1232356");
		command.Parameters["Valutazione"].Value = database.CheckNull(item.valutazione, "-1232356");
		// The current login is bound as it is, without CheckNull, into a VarChar parameter of size
		// 6.
		command.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		command.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
		return (database.Execute(ref command) != 0);
	}

	/// <summary>
	/// Overwrites the flags, Valutazione and USER_UPDATE of the row matched by item.codice and
	/// item.anno, and stamps both TIME_UPDATE and TIME_SINC with GETDATE(). Codice and Anno are
	/// only used to find the row and are never changed here.
	/// </summary>
	private bool modifica(dati_AttivitaStr item)
	{
		SqlCommand command = new SqlCommand(@"update [AttivitaStr] SET 
				[Tel1] = @Tel1, [Tel2] = @Tel2, [Tel3] = @Tel3, [Tel4] = @Tel4, [Ac1] = @Ac1, [Ac2] = @Ac2, [Ac3] = @Ac3, [Ac4] = @Ac4, [Tr1] = @Tr1, [Tr2] = @Tr2, [Tr3] = @Tr3, [Tr4] = @Tr4, [Tr5] = @Tr5, [Far1] = @Far1, [Far2] = @Far2, [Far3] = @Far3, [Den1] = @Den1, [Den2] = @Den2, [Den3] = @Den3, [Valutazione] = @Valutazione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("Tel1", SqlDbType.Bit, 2);
		command.Parameters.Add("Tel2", SqlDbType.Bit, 2);
		command.Parameters.Add("Tel3", SqlDbType.Bit, 2);
		command.Parameters.Add("Tel4", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac1", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac2", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac3", SqlDbType.Bit, 2);
		command.Parameters.Add("Ac4", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr1", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr2", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr3", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr4", SqlDbType.Bit, 2);
		command.Parameters.Add("Tr5", SqlDbType.Bit, 2);
		command.Parameters.Add("Far1", SqlDbType.Bit, 2);
		command.Parameters.Add("Far2", SqlDbType.Bit, 2);
		command.Parameters.Add("Far3", SqlDbType.Bit, 2);
		command.Parameters.Add("Den1", SqlDbType.Bit, 2);
		command.Parameters.Add("Den2", SqlDbType.Bit, 2);
		command.Parameters.Add("Den3", SqlDbType.Bit, 2);
		command.Parameters.Add("Valutazione", SqlDbType.Int, 4);
		command.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		command.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		command.Parameters["Tel1"].Value = database.CheckNull(item.tel1, "-1232356");
		command.Parameters["Tel2"].Value = database.CheckNull(item.tel2, "-1232356");
		command.Parameters["Tel3"].Value = database.CheckNull(item.tel3, "-1232356");
		command.Parameters["Tel4"].Value = database.CheckNull(item.tel4, "-1232356");
		command.Parameters["Ac1"].Value = database.CheckNull(item.ac1, "-1232356");
		command.Parameters["Ac2"].Value = database.CheckNull(item.ac2, "-1232356");
		command.Parameters["Ac3"].Value = database.CheckNull(item.ac3, "-1232356");
		command.Parameters["Ac4"].Value = database.CheckNull(item.ac4, "-1232356");
		command.Parameters["Tr1"].Value = database.CheckNull(item.tr1, "-1232356");
		command.Parameters["Tr2"].Value = database.CheckNull(item.tr2, "-1232356");
		command.Parameters["Tr3"].Value = database.CheckNull(item.tr3, "-1232356");
		command.Parameters["Tr4"].Value = database.CheckNull(item.tr4, "-1232356");
		command.Parameters["Tr5"].Value = database.CheckNull(item.tr5, "-1232356");
		command.Parameters["Far1"].Value = database.CheckNull(item.far1, "-1232356");
		command.Parameters["Far2"].Value = database.CheckNull(item.far2, "-1232356");
		command.Parameters["Far3"].Value = database.CheckNull(item.far3, "-1232356");
		command.Parameters["Den1"].Value = database.CheckNull(item.den1, "-1232356");
		command.Parameters["Den2"].Value = database.CheckNull(item.den2, "-1232356");
		command.Parameters["Den3"].Value = database.CheckNull(item.den3, "-1232356");
		command.Parameters["Valutazione"].Value = database.CheckNull(item.valutazione, "-1232356");
		command.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		command.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
		return (database.Execute(ref command) != 0);
	}

	/// <summary>
	/// Builds a new dati_AttivitaStr from one DataRow. The nineteen flags, Valutazione and Anno are
	/// copied only when their column is not DBNull, so a NULL column leaves the property at
	/// whatever the new object starts with.
	/// </summary>
	private dati_AttivitaStr drToDataField(DataRow dr)
	{
		dati_AttivitaStr dataField = new dati_AttivitaStr();
		// No DBNull check is made for Codice; ToString turns a NULL code into an empty string.
		dataField.codice = dr["Codice"].ToString();
		if (dr["Tel1"] != System.DBNull.Value)
			dataField.tel1 = Convert.ToBoolean(dr["Tel1"]);
		if (dr["Tel2"] != System.DBNull.Value)
			dataField.tel2 = Convert.ToBoolean(dr["Tel2"]);
		if (dr["Tel3"] != System.DBNull.Value)
			dataField.tel3 = Convert.ToBoolean(dr["Tel3"]);
		if (dr["Tel4"] != System.DBNull.Value)
			dataField.tel4 = Convert.ToBoolean(dr["Tel4"]);
		if (dr["Ac1"] != System.DBNull.Value)
			dataField.ac1 = Convert.ToBoolean(dr["Ac1"]);
		if (dr["Ac2"] != System.DBNull.Value)
			dataField.ac2 = Convert.ToBoolean(dr["Ac2"]);
		if (dr["Ac3"] != System.DBNull.Value)
			dataField.ac3 = Convert.ToBoolean(dr["Ac3"]);
		if (dr["Ac4"] != System.DBNull.Value)
			dataField.ac4 = Convert.ToBoolean(dr["Ac4"]);
		if (dr["Tr1"] != System.DBNull.Value)
			dataField.tr1 = Convert.ToBoolean(dr["Tr1"]);
		if (dr["Tr2"] != System.DBNull.Value)
			dataField.tr2 = Convert.ToBoolean(dr["Tr2"]);
		if (dr["Tr3"] != System.DBNull.Value)
			dataField.tr3 = Convert.ToBoolean(dr["Tr3"]);
		if (dr["Tr4"] != System.DBNull.Value)
			dataField.tr4 = Convert.ToBoolean(dr["Tr4"]);
		if (dr["Tr5"] != System.DBNull.Value)
			dataField.tr5 = Convert.ToBoolean(dr["Tr5"]);
		if (dr["Far1"] != System.DBNull.Value)
			dataField.far1 = Convert.ToBoolean(dr["Far1"]);
		if (dr["Far2"] != System.DBNull.Value)
			dataField.far2 = Convert.ToBoolean(dr["Far2"]);
		if (dr["Far3"] != System.DBNull.Value)
			dataField.far3 = Convert.ToBoolean(dr["Far3"]);
		if (dr["Den1"] != System.DBNull.Value)
			dataField.den1 = Convert.ToBoolean(dr["Den1"]);
		if (dr["Den2"] != System.DBNull.Value)
			dataField.den2 = Convert.ToBoolean(dr["Den2"]);
		if (dr["Den3"] != System.DBNull.Value)
			dataField.den3 = Convert.ToBoolean(dr["Den3"]);
		// Valutazione and Anno are converted with Convert.ToInt32, matching their Int parameters
		// in inserisci and modifica.
		if (dr["Valutazione"] != System.DBNull.Value)
			dataField.valutazione = Convert.ToInt32(dr["Valutazione"]);
		if (dr["Anno"] != System.DBNull.Value)
			dataField.anno = Convert.ToInt32(dr["Anno"]);
		return dataField;
	}

	#endregion
	
	#region Public Behaivours
	/// <summary>
	/// Upsert keyed on (codice, anno). If item.IsValid returns false, the method returns false
	/// without touching the table. If base_getItem finds no row, the item is inserted; otherwise
	/// the existing row is updated. The result of the chosen write is returned.
	/// </summary>
	protected bool base_Salva(dati_AttivitaStr item)
	{
		// Calling this with a null item throws before any command is built.
		if (!item.IsValid()) return false;
		// The existence check fetches and maps the whole row only to compare it with null, and it
		// runs as a command separate from the write that follows.
		if (base_getItem(item.codice,item.anno) == null){
			return inserisci(item);
		}
		return modifica(item);
	}
	#endregion

}
