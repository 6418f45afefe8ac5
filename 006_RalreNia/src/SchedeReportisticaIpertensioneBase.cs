/*
 * Reads and writes rows of the SQL Server table SchedeReportisticaIpertensione, keyed by Anno,
 * Revisione and CF, through the database helper. Rows come back as
 * dati_SchedeReportisticaIpertensione objects built by drToDataField. base_Salva chooses between
 * insert and update by first looking the key up with base_getItem. Each method builds its own
 * SqlCommand with named parameters, so no command object is shared between calls. Writes take
 * USER_UPDATE from Global.CodiceMedicoLogin and the time columns from the server's GETDATE(),
 * never from the item.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;
using Medici;

/// <summary>
/// Autogenerate: SchedeReportisticaIpertensione
/// </summary>
public abstract class SchedeReportisticaIpertensioneBase
{
	/// <summary>
	/// Deletes the rows that match all three key values at once, and returns true only when
	/// database.Execute returns something other than zero.
	/// </summary>
	protected bool base_elimina(int anno, int revisione, string cf)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [SchedeReportisticaIpertensione] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
		
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
		cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
		// Parameters are found by name, so the Add and Value steps may be reordered, but each name
		// must match an @ placeholder in the SQL text.
		cmd.Parameters["Anno"].Value = anno;
		cmd.Parameters["Revisione"].Value = revisione;
		cmd.Parameters["CF"].Value = cf;
		return (database.Execute(ref cmd) != 0); 
	}

    #region RECUPERO E SINCRONIZZAZIONE

	/// <summary>
	/// Returns the first row matching Anno, Revisione and CF, mapped through drToDataField, or null
	/// when nothing matches; base_Salva relies on that null to decide on an insert.
	/// </summary>
	protected dati_SchedeReportisticaIpertensione base_getItem(int anno, int revisione, string cf)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [SchedeReportisticaIpertensione] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
		cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
		cmd.Parameters["Anno"].Value = anno;
		cmd.Parameters["Revisione"].Value = revisione;
		cmd.Parameters["CF"].Value = cf;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_SchedeReportisticaIpertensione item = null;
		// Only row 0 is read; any further rows with the same key are ignored.
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}

	/// <summary>
	/// Starts from WHERE 1=1 so the optional AND condition can be appended or left off without
	/// changing the rest of the text.
	/// </summary>
	protected List<dati_SchedeReportisticaIpertensione> base_getList(int codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [SchedeReportisticaIpertensione] 
				WHERE 1=1 ");
		// Example: codice -1 leaves the query unfiltered and returns every row; codice 7 appends
		// the Codice = @codice condition and returns only rows with Codice 7. Any value other than
		// -1, 0 included, adds the filter.
		if (codice.ToString() != "" && codice.ToString() != "-1")
		{
			cmd.CommandText += " AND [SchedeReportisticaIpertensione].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.Int, 4);
			cmd.Parameters["codice"].Value = codice;
		}
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		List<dati_SchedeReportisticaIpertensione> items = new List<dati_SchedeReportisticaIpertensione>();
		// The list is empty, not null, when no rows match.
		foreach (DataRow dr in dt.Rows)
			items.Add(drToDataField(dr));
		return items;
	}

	/// <summary>
	/// Inserts a new row from the item. TIME_UPDATE and TIME_SINC come from GETDATE() on the
	/// server. Nothing here checks whether the key already exists; base_Salva does that lookup
	/// before calling this.
	/// </summary>
	private bool inserisci(dati_SchedeReportisticaIpertensione item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [SchedeReportisticaIpertensione] ([Codice], [DataCompilazione], [Anno], [Revisione], [TIME_UPDATE], [USER_UPDATE], [ICD9CM], [FUMO], [BMI], [Pmax], [Pmin], [LDL], [Creatinina], [DataECG], [ColTotale], [ColHDL], [Trigliceridi], [Creatininemia], [Glicemia], [Potassiemia], [Ricoveri], [EsameUrine], [F0], [F1], [F2], [F3], [F4], [F5], [F6], [F7], [F8], [F9], [CF], [TIME_SINC])
				  VALUES (@Codice, @DataCompilazione, @Anno, @Revisione, GETDATE(), @USER_UPDATE, @ICD9CM, @FUMO, @BMI, @Pmax, @Pmin, @LDL, @Creatinina, @DataECG, @ColTotale, @ColHDL, @Trigliceridi, @Creatininemia, @Glicemia, @Potassiemia, @Ricoveri, @EsameUrine, @F0, @F1, @F2, @F3, @F4, @F5, @F6, @F7, @F8, @F9, @CF, GETDATE())");
		
		cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("FUMO", SqlDbType.Bit, 2);
		cmd.Parameters.Add("BMI", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Pmax", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Pmin", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("LDL", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Creatinina", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("DataECG", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("ColTotale", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("ColHDL", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Trigliceridi", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Creatininemia", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Glicemia", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Potassiemia", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmd.Parameters.Add("EsameUrine", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("F0", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F1", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F2", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F3", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F4", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F5", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F6", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F7", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F8", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F9", SqlDbType.Bit, 2);
		cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
		
		// Every item value here goes through database.CheckNull with the same second argument;
		// only USER_UPDATE is taken from somewhere other than the item.
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
		cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
		cmd.Parameters["Revisione"].Value = database.CheckNull(item.revisione, "-1232356");
		// USER_UPDATE always records the value of Global.CodiceMedicoLogin, whatever the item
		// holds; the parameter is declared as VarChar of 6.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters["FUMO"].Value = database.CheckNull(item.fumo, "-1232356");
		cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
		cmd.Parameters["Pmax"].Value = database.CheckNull(item.pmax, "-1232356");
		cmd.Parameters["Pmin"].Value = database.CheckNull(item.pmin, "-1232356");
		cmd.Parameters["LDL"].Value = database.CheckNull(item.ldl, "-1232356");
		cmd.Parameters["Creatinina"].Value = database.CheckNull(item.creatinina, "-1232356");
		cmd.Parameters["DataECG"].Value = database.CheckNull(item.dataecg, "-1232356");
		cmd.Parameters["ColTotale"].Value = database.CheckNull(item.coltotale, "-1232356");
		cmd.Parameters["ColHDL"].Value = database.CheckNull(item.colhdl, "-1232356");
		cmd.Parameters["Trigliceridi"].Value = database.CheckNull(item.trigliceridi, "-1232356");
		cmd.Parameters["Creatininemia"].Value = database.CheckNull(item.creatininemia, "-1232356");
		cmd.Parameters["Glicemia"].Value = database.CheckNull(item.glicemia, "-1232356");
		cmd.Parameters["Potassiemia"].Value = database.CheckNull(item.potassiemia, "-1232356");
		cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
		cmd.Parameters["EsameUrine"].Value = database.CheckNull(item.esameurine, "-1232356");
		cmd.Parameters["F0"].Value = database.CheckNull(item.f0, "-1232356");
		cmd.Parameters["F1"].Value = database.CheckNull(item.f1, "-1232356");
		cmd.Parameters["F2"].Value = database.CheckNull(item.f2, "-1232356");
		cmd.Parameters["F3"].Value = database.CheckNull(item.f3, "-1232356");
		cmd.Parameters["F4"].Value = database.CheckNull(item.f4, "-1232356");
		cmd.Parameters["F5"].Value = database.CheckNull(item.f5, "-1232356");
		cmd.Parameters["F6"].Value = database.CheckNull(item.f6, "-1232356");
		cmd.Parameters["F7"].Value = database.CheckNull(item.f7, "-1232356");
		cmd.Parameters["F8"].Value = database.CheckNull(item.f8, "-1232356");
		cmd.Parameters["F9"].Value = database.CheckNull(item.f9, "-1232356");
		cmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");

		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Updates the row found by Anno, Revisione and CF. Those three appear only in the WHERE
	/// clause, so an update never moves a row to another key, while Codice and every other data
	/// column are overwritten.
	/// </summary>
	private bool modifica(dati_SchedeReportisticaIpertensione item)
	{
		// TIME_UPDATE and TIME_SINC are both reset to the server's GETDATE() on each update, just
		// as inserisci sets them on creation.
		SqlCommand cmd = new SqlCommand(@"update [SchedeReportisticaIpertensione] SET 
				[Codice] = @Codice, [DataCompilazione] = @DataCompilazione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [ICD9CM] = @ICD9CM, [FUMO] = @FUMO, [BMI] = @BMI, [Pmax] = @Pmax, [Pmin] = @Pmin, [LDL] = @LDL, [Creatinina] = @Creatinina, [DataECG] = @DataECG, [ColTotale] = @ColTotale, [ColHDL] = @ColHDL, [Trigliceridi] = @Trigliceridi, [Creatininemia] = @Creatininemia, [Glicemia] = @Glicemia, [Potassiemia] = @Potassiemia, [Ricoveri] = @Ricoveri, [EsameUrine] = @EsameUrine, [F0] = @F0, [F1] = @F1, [F2] = @F2, [F3] = @F3, [F4] = @F4, [F5] = @F5, [F6] = @F6, [F7] = @F7, [F8] = @F8, [F9] = @F9, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
		
		cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 15);
		cmd.Parameters.Add("FUMO", SqlDbType.Bit, 2);
		cmd.Parameters.Add("BMI", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Pmax", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Pmin", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("LDL", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Creatinina", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("DataECG", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("ColTotale", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("ColHDL", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Trigliceridi", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Creatininemia", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Glicemia", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Potassiemia", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmd.Parameters.Add("EsameUrine", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("F0", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F1", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F2", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F3", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F4", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F5", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F6", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F7", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F8", SqlDbType.Bit, 2);
		cmd.Parameters.Add("F9", SqlDbType.Bit, 2);
		cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
		
		// Text values and the date go through CheckNull as in inserisci, so null text and an unset
		// date are sent as NULL; the other values go in as held on the item.
		cmd.Parameters["Codice"].Value = item.codice;
		cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
		// Anno and Revisione only select the row. Changing either one on a loaded item makes
		// base_Salva's lookup miss, so the item is inserted as a new row rather than updating the
		// old one.
		cmd.Parameters["Anno"].Value = item.anno;
		cmd.Parameters["Revisione"].Value = item.revisione;
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
		cmd.Parameters["FUMO"].Value = item.fumo;
		cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
		cmd.Parameters["Pmax"].Value = database.CheckNull(item.pmax, "-1232356");
		cmd.Parameters["Pmin"].Value = database.CheckNull(item.pmin, "-1232356");
		cmd.Parameters["LDL"].Value = database.CheckNull(item.ldl, "-1232356");
		cmd.Parameters["Creatinina"].Value = database.CheckNull(item.creatinina, "-1232356");
		cmd.Parameters["DataECG"].Value = database.CheckNull(item.dataecg, "-1232356");
		cmd.Parameters["ColTotale"].Value = database.CheckNull(item.coltotale, "-1232356");
		cmd.Parameters["ColHDL"].Value = database.CheckNull(item.colhdl, "-1232356");
		cmd.Parameters["Trigliceridi"].Value = database.CheckNull(item.trigliceridi, "-1232356");
		cmd.Parameters["Creatininemia"].Value = database.CheckNull(item.creatininemia, "-1232356");
		cmd.Parameters["Glicemia"].Value = database.CheckNull(item.glicemia, "-1232356");
		cmd.Parameters["Potassiemia"].Value = database.CheckNull(item.potassiemia, "-1232356");
		cmd.Parameters["Ricoveri"].Value = item.ricoveri;
		cmd.Parameters["EsameUrine"].Value = database.CheckNull(item.esameurine, "-1232356");
		cmd.Parameters["F0"].Value = item.f0;
		cmd.Parameters["F1"].Value = item.f1;
		cmd.Parameters["F2"].Value = item.f2;
		cmd.Parameters["F3"].Value = item.f3;
		cmd.Parameters["F4"].Value = item.f4;
		cmd.Parameters["F5"].Value = item.f5;
		cmd.Parameters["F6"].Value = item.f6;
		cmd.Parameters["F7"].Value = item.f7;
		cmd.Parameters["F8"].Value = item.f8;
		cmd.Parameters["F9"].Value = item.f9;
		// CF is passed without CheckNull; when reached through base_Salva, base_IsValid has
		// already rejected a null or empty cf.
		cmd.Parameters["CF"].Value = item.cf;

		return (database.Execute(ref cmd) != 0);
	}


	/// <summary>
	/// Maps one row to a new item. Non-text columns are copied only when not DBNull, so a NULL
	/// leaves the property at its default: 0 for ints, false for bools, DateTime.MinValue for
	/// datacompilazione. Text columns use ToString(), which turns DBNull into an empty string, so
	/// text properties read from the database are never null.
	/// </summary>
	private dati_SchedeReportisticaIpertensione drToDataField(DataRow dr)
	{
		dati_SchedeReportisticaIpertensione item = new dati_SchedeReportisticaIpertensione();
		// Each column name must exist in the row's table; select * supplies them all, and a
		// missing name makes the DataRow indexer throw.
		if (dr["Codice"] != DBNull.Value)
			item.codice = Convert.ToInt32(dr["Codice"]);
		if (dr["DataCompilazione"] != DBNull.Value)
			item.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]);
		if (dr["Anno"] != DBNull.Value)
			item.anno = Convert.ToInt32(dr["Anno"]);
		if (dr["Revisione"] != DBNull.Value)
			item.revisione = Convert.ToInt32(dr["Revisione"]);
		item.icd9cm = dr["ICD9CM"].ToString();
		if (dr["FUMO"] != DBNull.Value)
			item.fumo = Convert.ToBoolean(dr["FUMO"]);
		item.bmi = dr["BMI"].ToString();
		item.pmax = dr["Pmax"].ToString();
		item.pmin = dr["Pmin"].ToString();
		item.ldl = dr["LDL"].ToString();
		item.creatinina = dr["Creatinina"].ToString();
		// DataECG is read as text like the measurement columns, matching the VarChar parameter
		// used when writing it.
		item.dataecg = dr["DataECG"].ToString();
		item.coltotale = dr["ColTotale"].ToString();
		item.colhdl = dr["ColHDL"].ToString();
		item.trigliceridi = dr["Trigliceridi"].ToString();
		item.creatininemia = dr["Creatininemia"].ToString();
		item.glicemia = dr["Glicemia"].ToString();
		item.potassiemia = dr["Potassiemia"].ToString();
		if (dr["Ricoveri"] != DBNull.Value)
			item.ricoveri = Convert.ToInt32(dr["Ricoveri"]);
		item.esameurine = dr["EsameUrine"].ToString();
		if (dr["F0"] != DBNull.Value)
			item.f0 = Convert.ToBoolean(dr["F0"]);
		if (dr["F1"] != DBNull.Value)
			item.f1 = Convert.ToBoolean(dr["F1"]);
		if (dr["F2"] != DBNull.Value)
			item.f2 = Convert.ToBoolean(dr["F2"]);
		if (dr["F3"] != DBNull.Value)
			item.f3 = Convert.ToBoolean(dr["F3"]);
		if (dr["F4"] != DBNull.Value)
			item.f4 = Convert.ToBoolean(dr["F4"]);
		if (dr["F5"] != DBNull.Value)
			item.f5 = Convert.ToBoolean(dr["F5"]);
		if (dr["F6"] != DBNull.Value)
			item.f6 = Convert.ToBoolean(dr["F6"]);
		if (dr["F7"] != DBNull.Value)
			item.f7 = Convert.ToBoolean(dr["F7"]);
		if (dr["F8"] != DBNull.Value)
			item.f8 = Convert.ToBoolean(dr["F8"]);
		if (dr["F9"] != DBNull.Value)
			item.f9 = Convert.ToBoolean(dr["F9"]);
		// A NULL CF column reads back as an empty string, which base_IsValid then rejects if the
		// item is saved.
		item.cf = dr["CF"].ToString();
		return item;
	}

	#endregion

	#region METODI PUBBLICI
	/// <summary>
	/// Returns false without touching the database when IsValid fails. Otherwise it looks up the
	/// key, inserts when the key is absent and updates when it is present, and returns the result
	/// of that single write.
	/// </summary>
	protected bool base_Salva(dati_SchedeReportisticaIpertensione item)
	{
		if (!item.IsValid())
			return false;
		// Example: codice 5, anno 3, revisione 1, cf "X" not yet stored goes to inserisci; saving
		// the same item again finds the row and goes to modifica.
		if(base_getItem(item.anno, item.revisione, item.cf) == null)
		return inserisci(item);
		else
		return modifica(item);
	}

	#endregion
}

/// <summary>
/// Autogenerate: SchedeReportisticaIpertensione
/// </summary>
public abstract class dati_SchedeReportisticaIpertensioneBase
{
	/// <summary>
	/// codice must be nonzero to pass base_IsValid, and it is the column base_getList filters on.
	/// </summary>
	public virtual int codice { get; set; }
	/// <summary>
	/// Stays at DateTime.MinValue when the column is NULL or the caller never sets it.
	/// </summary>
	public virtual DateTime datacompilazione { get; set; }
	/// <summary>
	/// anno, revisione and cf together form the key used by lookup, update and delete; anno and
	/// revisione must be nonzero and cf non-empty to pass base_IsValid.
	/// </summary>
	public virtual int anno { get; set; }
	public virtual int revisione { get; set; }
	public virtual string icd9cm { get; set; }
	public virtual bool fumo { get; set; }
	public virtual string bmi { get; set; }
	public virtual string pmax { get; set; }
	public virtual string pmin { get; set; }
	public virtual string ldl { get; set; }
	public virtual string creatinina { get; set; }
	public virtual string dataecg { get; set; }
	public virtual string coltotale { get; set; }
	public virtual string colhdl { get; set; }
	public virtual string trigliceridi { get; set; }
	public virtual string creatininemia { get; set; }
	public virtual string glicemia { get; set; }
	public virtual string potassiemia { get; set; }
	/// <summary>
	/// Reads back as 0 when the column is NULL, so 0 and NULL look the same after loading.
	/// </summary>
	public virtual int ricoveri { get; set; }
	public virtual string esameurine { get; set; }
	/// <summary>
	/// f0 to f9 map one-to-one onto the bit columns F0 to F9; a NULL in the database reads back as
	/// false.
	/// </summary>
	public virtual bool f0 { get; set; }
	public virtual bool f1 { get; set; }
	public virtual bool f2 { get; set; }
	public virtual bool f3 { get; set; }
	public virtual bool f4 { get; set; }
	public virtual bool f5 { get; set; }
	public virtual bool f6 { get; set; }
	public virtual bool f7 { get; set; }
	public virtual bool f8 { get; set; }
	public virtual bool f9 { get; set; }
	public virtual string cf { get; set; }


	/// <summary>
	/// Example: codice 5, anno 3, revisione 0, cf "X" fails because revisione is 0; the same values
	/// with revisione 1 pass. IsNullOrEmpty rejects both a null and an empty cf. Negative numbers
	/// are not rejected.
	/// </summary>
	protected bool base_IsValid()
	{
		if (codice == 0 ||  anno == 0 ||  revisione == 0 ||   string.IsNullOrEmpty(Convert.ToString(cf)) )
			return false;
		return true;			
	}

}
