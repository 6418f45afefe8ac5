/*
 * Reads and writes rows of the AttivitaBase table. Each row is identified by the pair Codice and
 * Anno and holds eighteen bit flags plus an integer Valutazione. AttivitaBaseBase builds
 * parameterized SqlCommands and hands them to database.Execute or database.getDataTableFromCmd,
 * and drToDataField turns each returned DataRow into a dati_AttivitaBase. base_Salva ties the
 * pieces together: it checks the item, looks for an existing row with base_getItem, then calls
 * inserisci or modifica. dati_AttivitaBaseBase carries the column values as virtual properties and
 * supplies base_IsValid, which rejects an item with no code or a zero year.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract base whose members are all protected or private, so its SQL is reached only through a
/// derived class. The protected methods take or return dati_AttivitaBase, not
/// dati_AttivitaBaseBase.
/// </summary>
public abstract class AttivitaBaseBase
{
	#region Database Methods
	
	/// <summary>
	/// Deletes the row for one (codice, anno) pair and returns true when database.Execute returns a
	/// nonzero value. Both conditions are required, so a code stored for several years loses only
	/// the row of the given year.
	/// </summary>
	protected bool base_elimina(string codice, int anno)
	{
		SqlCommand command = new SqlCommand(@"delete from [AttivitaBase] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		command.Parameters["Codice"].Value = codice;
		command.Parameters["Anno"].Value = anno;
		return (database.Execute(ref command) != 0);
	}
	
	/// <summary>
	/// Returns the row for the given (codice, anno) pair as a dati_AttivitaBase, or null when the
	/// query yields no rows. base_Salva relies on that null to choose between insert and update. If
	/// more than one row matched, only the first is mapped.
	/// </summary>
	protected dati_AttivitaBase base_getItem(string codice, int anno)
	{
		SqlCommand command = new SqlCommand(@"select * from [AttivitaBase] 
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		command.Parameters["Codice"].Value = codice;
		command.Parameters["Anno"].Value = anno;
		// The query result comes back as a DataTable, and only its row count and its first row are
		// used below.
		DataTable dt = database.getDataTableFromCmd(ref command);
		dati_AttivitaBase t = null;
		if (dt.Rows.Count > 0)
		{
			t = drToDataField(dt.Rows[0]);
		}
		return t;
	}

	/// <summary>
	/// Returns every row when codice is null, empty or "-1", and otherwise only rows whose Codice
	/// equals it. No Anno filter is applied, so one code can yield one row per stored year. The
	/// list is empty, not null, when nothing matches.
	/// </summary>
	protected List<dati_AttivitaBase> base_getList(string codice)
	{
		// WHERE 1=1 lets the optional condition below be appended with a plain AND, whether or not
		// a filter is given.
		SqlCommand command = new SqlCommand(@"select * from [AttivitaBase] 
				WHERE 1=1 ");
		// For example, codice "-1" skips this block, and the query returns the whole table.
		if(codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// This is equality, not a substring match: a filter of "AB1" does not return rows for
			// "XAB12". The value stays a parameter.
			command.CommandText += " AND [AttivitaBase].Codice = @codice";
			command.Parameters.Add("codice", SqlDbType.VarChar, 16);
			command.Parameters["codice"].Value = codice;
		}
		DataTable dt = database.getDataTableFromCmd(ref command);
		List<dati_AttivitaBase> tList = new List<dati_AttivitaBase>();
		foreach (DataRow dr in dt.Rows)
		{
			tList.Add(drToDataField(dr));
		}
		return tList;
	}

	/// <summary>
	/// Inserts a new row from item. TIME_UPDATE and TIME_SINC are filled by GETDATE() on the
	/// server, and USER_UPDATE comes from Global.CodiceMedicoLogin, so none of these three is taken
	/// from item.
	/// </summary>
	private bool inserisci(dati_AttivitaBase item)
	{
		SqlCommand command = new SqlCommand(@"insert into [AttivitaBase] ([Codice], [B1], [B2], [B3], [V1], [V2], [V3], [S1], [S2], [S3], [SP1], [SP2], [SP3], [C1], [C2], [C3], [A1], [A2], [A3], [Valutazione], [TIME_UPDATE], [USER_UPDATE], [Anno], [TIME_SINC])
				  VALUES (@Codice, @B1, @B2, @B3, @V1, @V2, @V3, @S1, @S2, @S3, @SP1, @SP2, @SP3, @C1, @C2, @C3, @A1, @A2, @A3, @Valutazione, GETDATE(), @USER_UPDATE, @Anno, GETDATE())");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("B1", SqlDbType.Bit, 2);
		command.Parameters.Add("B2", SqlDbType.Bit, 2);
		command.Parameters.Add("B3", SqlDbType.Bit, 2);
		command.Parameters.Add("V1", SqlDbType.Bit, 2);
		command.Parameters.Add("V2", SqlDbType.Bit, 2);
		command.Parameters.Add("V3", SqlDbType.Bit, 2);
		command.Parameters.Add("S1", SqlDbType.Bit, 2);
		command.Parameters.Add("S2", SqlDbType.Bit, 2);
		command.Parameters.Add("S3", SqlDbType.Bit, 2);
		command.Parameters.Add("SP1", SqlDbType.Bit, 2);
		command.Parameters.Add("SP2", SqlDbType.Bit, 2);
		command.Parameters.Add("SP3", SqlDbType.Bit, 2);
		command.Parameters.Add("C1", SqlDbType.Bit, 2);
		command.Parameters.Add("C2", SqlDbType.Bit, 2);
		command.Parameters.Add("C3", SqlDbType.Bit, 2);
		command.Parameters.Add("A1", SqlDbType.Bit, 2);
		command.Parameters.Add("A2", SqlDbType.Bit, 2);
		command.Parameters.Add("A3", SqlDbType.Bit, 2);
		command.Parameters.Add("Valutazione", SqlDbType.Int, 4);
		command.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		// Each item value passes through database.CheckNull with the same second argument before
		// it is bound. Every placeholder in the SQL text above needs a parameter of the same name
		// here, so a column added to one list must be added to the other.
		command.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		command.Parameters["B1"].Value = database.CheckNull(item.b1, "-1232356");
		command.Parameters["B2"].Value = database.CheckNull(item.b2, "-1232356");
		command.Parameters["B3"].Value = database.CheckNull(item.b3, "-1232356");
		command.Parameters["V1"].Value = database.CheckNull(item.v1, "-1232356");
		command.Parameters["V2"].Value = database.CheckNull(item.v2, "-1232356");
		command.Parameters["V3"].Value = database.CheckNull(item.v3, "-1232356");
		command.Parameters["S1"].Value = database.CheckNull(item.s1, "-1232356");
		command.Parameters["S2"].Value = database.CheckNull(item.s2, "-1232356");
		command.Parameters["S3"].Value = database.CheckNull(item.s3, "-1232356");
		command.Parameters["SP1"].Value = database.CheckNull(item.sp1, "-1232356");
		command.Parameters["SP2"].Value = database.CheckNull(item.sp2, "-1232356");
		command.Parameters["SP3"].Value = database.CheckNull(item.sp3, "-1232356");
		command.Parameters["C1"].Value = database.CheckNull(item.c1, "-1232356");
		command.Parameters["C2"].Value = database.CheckNull(item.c2, "-1232356");
		command.Parameters["C3"].Value = database.CheckNull(item.c3, "-1232356");
		command.Parameters["A1"].Value = database.CheckNull(item.a1, "-1232356");
		command.Parameters["A2"].Value = database.CheckNull(item.a2, "-1232356");
		command.Parameters["A3"].Value = database.CheckNull(item.a3, "-1232356");
		command.Parameters["Valutazione"].Value = database.CheckNull(item.valutazione, "-1232356");
		// The login code is bound as it is, without CheckNull, into a VarChar parameter of size 6.
		command.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		command.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
		return (database.Execute(ref command) != 0);
	}

	/// <summary>
	/// Updates the row matched by item.codice and item.anno. The key columns are not in the SET
	/// list, so changing codice or anno on an item makes this target a different row rather than
	/// rename the stored one. TIME_UPDATE and TIME_SINC are both reset to GETDATE().
	/// </summary>
	private bool modifica(dati_AttivitaBase item)
	{
		SqlCommand command = new SqlCommand(@"update [AttivitaBase] SET 
				[B1] = @B1, [B2] = @B2, [B3] = @B3, [V1] = @V1, [V2] = @V2, [V3] = @V3, [S1] = @S1, [S2] = @S2, [S3] = @S3, [SP1] = @SP1, [SP2] = @SP2, [SP3] = @SP3, [C1] = @C1, [C2] = @C2, [C3] = @C3, [A1] = @A1, [A2] = @A2, [A3] = @A3, [Valutazione] = @Valutazione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Anno] = @Anno");
		command.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		command.Parameters.Add("B1", SqlDbType.Bit, 2);
		command.Parameters.Add("B2", SqlDbType.Bit, 2);
		command.Parameters.Add("B3", SqlDbType.Bit, 2);
		command.Parameters.Add("V1", SqlDbType.Bit, 2);
		command.Parameters.Add("V2", SqlDbType.Bit, 2);
		command.Parameters.Add("V3", SqlDbType.Bit, 2);
		command.Parameters.Add("S1", SqlDbType.Bit, 2);
		command.Parameters.Add("S2", SqlDbType.Bit, 2);
		command.Parameters.Add("S3", SqlDbType.Bit, 2);
		command.Parameters.Add("SP1", SqlDbType.Bit, 2);
		command.Parameters.Add("SP2", SqlDbType.Bit, 2);
		command.Parameters.Add("SP3", SqlDbType.Bit, 2);
		command.Parameters.Add("C1", SqlDbType.Bit, 2);
		command.Parameters.Add("C2", SqlDbType.Bit, 2);
		command.Parameters.Add("C3", SqlDbType.Bit, 2);
		command.Parameters.Add("A1", SqlDbType.Bit, 2);
		command.Parameters.Add("A2", SqlDbType.Bit, 2);
		command.Parameters.Add("A3", SqlDbType.Bit, 2);
		command.Parameters.Add("Valutazione", SqlDbType.Int, 4);
		command.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		command.Parameters.Add("Anno", SqlDbType.Int, 4);
		command.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		command.Parameters["B1"].Value = database.CheckNull(item.b1, "-1232356");
		command.Parameters["B2"].Value = database.CheckNull(item.b2, "-1232356");
		command.Parameters["B3"].Value = database.CheckNull(item.b3, "-1232356");
		command.Parameters["V1"].Value = database.CheckNull(item.v1, "-1232356");
		command.Parameters["V2"].Value = database.CheckNull(item.v2, "-1232356");
		command.Parameters["V3"].Value = database.CheckNull(item.v3, "-1232356");
		command.Parameters["S1"].Value = database.CheckNull(item.s1, "-1232356");
		command.Parameters["S2"].Value = database.CheckNull(item.s2, "-1232356");
		command.Parameters["S3"].Value = database.CheckNull(item.s3, "-1232356");
		command.Parameters["SP1"].Value = database.CheckNull(item.sp1, "-1232356");
		command.Parameters["SP2"].Value = database.CheckNull(item.sp2, "-1232356");
		command.Parameters["SP3"].Value = database.CheckNull(item.sp3, "-1232356");
		command.Parameters["C1"].Value = database.CheckNull(item.c1, "-1232356");
		command.Parameters["C2"].Value = database.CheckNull(item.c2, "-1232356");
		command.Parameters["C3"].Value = database.CheckNull(item.c3, "-1232356");
		command.Parameters["A1"].Value = database.CheckNull(item.a1, "-1232356");
		command.Parameters["A2"].Value = database.CheckNull(item.a2, "-1232356");
		command.Parameters["A3"].Value = database.CheckNull(item.a3, "-1232356");
		command.Parameters["Valutazione"].Value = database.CheckNull(item.valutazione, "-1232356");
		// USER_UPDATE is overwritten with the current login on every update, whatever value the
		// row held before.
		command.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		command.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
		return (database.Execute(ref command) != 0);
	}

	/// <summary>
	/// Maps one DataRow to a new dati_AttivitaBase. Each flag, Valutazione and Anno is assigned
	/// only when its column is not DBNull, so a NULL column leaves that property as the freshly
	/// constructed object holds it.
	/// </summary>
	private dati_AttivitaBase drToDataField(DataRow dr)
	{
		dati_AttivitaBase dataField = new dati_AttivitaBase();
		// Codice is read with ToString and no DBNull check, so a NULL code becomes an empty
		// string.
		dataField.codice = dr["Codice"].ToString();
		if (dr["B1"] != System.DBNull.Value)
			dataField.b1 = Convert.ToBoolean(dr["B1"]);
		if (dr["B2"] != System.DBNull.Value)
			dataField.b2 = Convert.ToBoolean(dr["B2"]);
		if (dr["B3"] != System.DBNull.Value)
			dataField.b3 = Convert.ToBoolean(dr["B3"]);
		if (dr["V1"] != System.DBNull.Value)
			dataField.v1 = Convert.ToBoolean(dr["V1"]);
		if (dr["V2"] != System.DBNull.Value)
			dataField.v2 = Convert.ToBoolean(dr["V2"]);
		if (dr["V3"] != System.DBNull.Value)
			dataField.v3 = Convert.ToBoolean(dr["V3"]);
		if (dr["S1"] != System.DBNull.Value)
			dataField.s1 = Convert.ToBoolean(dr["S1"]);
		if (dr["S2"] != System.DBNull.Value)
			dataField.s2 = Convert.ToBoolean(dr["S2"]);
		if (dr["S3"] != System.DBNull.Value)
			dataField.s3 = Convert.ToBoolean(dr["S3"]);
		if (dr["SP1"] != System.DBNull.Value)
			dataField.sp1 = Convert.ToBoolean(dr["SP1"]);
		if (dr["SP2"] != System.DBNull.Value)
			dataField.sp2 = Convert.ToBoolean(dr["SP2"]);
		if (dr["SP3"] != System.DBNull.Value)
			dataField.sp3 = Convert.ToBoolean(dr["SP3"]);
		if (dr["C1"] != System.DBNull.Value)
			dataField.c1 = Convert.ToBoolean(dr["C1"]);
		if (dr["C2"] != System.DBNull.Value)
			dataField.c2 = Convert.ToBoolean(dr["C2"]);
		if (dr["C3"] != System.DBNull.Value)
			dataField.c3 = Convert.ToBoolean(dr["C3"]);
		if (dr["A1"] != System.DBNull.Value)
			dataField.a1 = Convert.ToBoolean(dr["A1"]);
		if (dr["A2"] != System.DBNull.Value)
			dataField.a2 = Convert.ToBoolean(dr["A2"]);
		if (dr["A3"] != System.DBNull.Value)
			dataField.a3 = Convert.ToBoolean(dr["A3"]);
		if (dr["Valutazione"] != System.DBNull.Value)
			dataField.valutazione = Convert.ToInt32(dr["Valutazione"]);
		if (dr["Anno"] != System.DBNull.Value)
			dataField.anno = Convert.ToInt32(dr["Anno"]);
		return dataField;
	}

	#endregion
	
	#region Public Behaivours
	/// <summary>
	/// Saves item as an upsert keyed on (codice, anno). An item whose IsValid returns false is not
	/// written, and the call returns false. Otherwise an existing row is updated and a missing one
	/// is inserted, and the result of that write is returned.
	/// </summary>
	protected bool base_Salva(dati_AttivitaBase item)
	{
		// A null item throws here, before any database access.
		if (!item.IsValid()) return false;
		// The existence check reads the full row only to test it against null. The lookup and the
		// write run as two separate commands.
		if (base_getItem(item.codice,item.anno) == null){
			return inserisci(item);
		}
		return modifica(item);
	}
	#endregion

}

/// <summary>
/// Column values for one AttivitaBase row. codice and anno together form the key that
/// AttivitaBaseBase filters on, the bool properties map to the Bit columns, and valutazione maps to
/// the Int column.
/// </summary>
public abstract class dati_AttivitaBaseBase {
	
	
	public virtual string codice { get; set;}
	
	public virtual bool b1 { get; set;}
	
	public virtual bool b2 { get; set;}
	
	public virtual bool b3 { get; set;}
	
	public virtual bool v1 { get; set;}
	
	public virtual bool v2 { get; set;}
	
	public virtual bool v3 { get; set;}
	
	public virtual bool s1 { get; set;}
	
	public virtual bool s2 { get; set;}
	
	public virtual bool s3 { get; set;}
	
	public virtual bool sp1 { get; set;}
	
	public virtual bool sp2 { get; set;}
	
	public virtual bool sp3 { get; set;}
	
	public virtual bool c1 { get; set;}
	
	public virtual bool c2 { get; set;}
	
	public virtual bool c3 { get; set;}
	
	public virtual bool a1 { get; set;}
	
	public virtual bool a2 { get; set;}
	
	public virtual bool a3 { get; set;}
	
	public virtual int valutazione { get; set;}
	
	/// <summary>
	/// anno equal to 0 counts as missing in base_IsValid, and 0 is also the default of an unset
	/// int.
	/// </summary>
	public virtual int anno { get; set;}
	

	
	#region Public Behaivours
	
	/// <summary>
	/// Returns false when codice is null or empty or when anno is 0, and true otherwise. For
	/// example, codice "AB1" with anno 0 fails. No flag and no valutazione value is checked.
	/// </summary>
	protected bool base_IsValid()
	{
		// Convert.ToString on a null string gives null, which IsNullOrEmpty reports as empty.
		if (String.IsNullOrEmpty(Convert.ToString(codice)) || (anno == 0)) return false;
		return true;
	}
	#endregion

}
