/*
 * Reads, inserts, updates and deletes rows of the SchedeReportisticaRespiratorie table, where one
 * row is identified by the combination of Anno, Revisione and CF. Every query goes through the
 * shared database helper: reads come back as a DataTable, and writes return true when
 * database.Execute gives a nonzero result. drToDataField turns each returned row into a
 * dati_SchedeReportisticaRespiratorie. base_Salva is the single write entry point for subclasses:
 * it validates the item, then looks the key up with base_getItem to choose between the private
 * inserisci and modifica.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
public abstract class SchedeReportisticaRespiratorieBase
{
		/// <summary>
		/// Removes every row matching all three key values. It returns false when database.Execute
		/// gives zero, which includes the case where no row had that key.
		/// </summary>
		protected bool base_elimina(int anno , int revisione , string cf )
		{
			SqlCommand cmd = new SqlCommand(@"delete from [SchedeReportisticaRespiratorie] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Anno"].Value = anno;
			cmd.Parameters["Revisione"].Value = revisione;
			cmd.Parameters["CF"].Value = cf;
			return (database.Execute(ref cmd) != 0);
		}
		/// <summary>
		/// Loads a single record by the full key and returns null when no row matches, which is how
		/// base_Salva tells a new record from an existing one.
		/// </summary>
		protected dati_SchedeReportisticaRespiratorie base_getItem(int anno , int revisione , string cf )
		{
			SqlCommand cmd = new SqlCommand(@"select * from [SchedeReportisticaRespiratorie] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
			cmd.Parameters.Add("CF", SqlDbType.VarChar, 16);
			cmd.Parameters["Anno"].Value = anno;
			cmd.Parameters["Revisione"].Value = revisione;
			cmd.Parameters["CF"].Value = cf;
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			dati_SchedeReportisticaRespiratorie item = null;
			// Only the first row is converted. With a unique key there is at most one row, and any
			// further rows would be ignored.
			if (dt.Rows.Count > 0)
			{ item = drToDataField(dt.Rows[0]); }
			return item;
		}
		/// <summary>
		/// Lists records, optionally narrowed to one Codice. Passing -1 returns the whole table.
		/// </summary>
		protected List<dati_SchedeReportisticaRespiratorie> base_getList(int codice )
		{
			// The always-true 1=1 lets the optional filter be appended as an "AND ..." clause
			// without checking whether a WHERE already exists.
			SqlCommand cmd = new SqlCommand(@"select * from [SchedeReportisticaRespiratorie] 
				WHERE 1=1 ");
// aggiunto per questo specifico datauser
			if (codice.ToString() != "" && codice.ToString() != "-1" ) {
				cmd.CommandText += " AND [SchedeReportisticaRespiratorie].Codice = @codice";
				cmd.Parameters.Add("codice", SqlDbType.Int, 4);
				cmd.Parameters["codice"].Value = codice;
			};
			DataTable dt = database.getDataTableFromCmd(ref cmd);
			List<dati_SchedeReportisticaRespiratorie> items = new List<dati_SchedeReportisticaRespiratorie>();
			// An empty result gives an empty list, not null.
			foreach (DataRow dr in dt.Rows)
			{
				items.Add(drToDataField(dr));
			}
			return items;
		}
		/// <summary>
		/// Writes a new row with every column. TIME_UPDATE and TIME_SINC are filled by GETDATE() on
		/// the server, so the client clock is never used for them.
		/// </summary>
		private bool inserisci(dati_SchedeReportisticaRespiratorie item)
		{
			SqlCommand cmd = new SqlCommand(@"insert into [SchedeReportisticaRespiratorie] ([Codice], [DataCompilazione], [Anno], [Revisione], [NumRiacutizzazioni], [TIME_UPDATE], [USER_UPDATE], [ICD9CM], [Famiglia], [Spirometria], [Ricoveri], [GINA], [FEV1], [PEF], [F0], [F1], [F2], [F3], [F4], [F5], [F6], [F7], [F8], [F9], [CF], [TIME_SINC])
				  VALUES (@Codice, @DataCompilazione, @Anno, @Revisione, @NumRiacutizzazioni, GETDATE(), @USER_UPDATE, @ICD9CM, @Famiglia, @Spirometria, @Ricoveri, @GINA, @FEV1, @PEF, @F0, @F1, @F2, @F3, @F4, @F5, @F6, @F7, @F8, @F9, @CF, GETDATE())");
			cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
			cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
			cmd.Parameters.Add("NumRiacutizzazioni", SqlDbType.Int, 4);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 15);
			cmd.Parameters.Add("Famiglia", SqlDbType.Int, 4);
			cmd.Parameters.Add("Spirometria", SqlDbType.Bit, 2);
			cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
			cmd.Parameters.Add("GINA", SqlDbType.Int, 4);
			cmd.Parameters.Add("FEV1", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("PEF", SqlDbType.VarChar, 6);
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
			// Each item value is passed through database.CheckNull with the same second argument
			// before it is bound.
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
			cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
			cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
			cmd.Parameters["Revisione"].Value = database.CheckNull(item.revisione, "-1232356");
			cmd.Parameters["NumRiacutizzazioni"].Value = database.CheckNull(item.numriacutizzazioni, "-1232356");
			// The editing user is always taken from Global.CodiceMedicoLogin, not from the item,
			// so the caller cannot override it.
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
			cmd.Parameters["Famiglia"].Value = database.CheckNull(item.famiglia, "-1232356");
			cmd.Parameters["Spirometria"].Value = database.CheckNull(item.spirometria, "-1232356");
			cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
			cmd.Parameters["GINA"].Value = database.CheckNull(item.gina, "-1232356");
			cmd.Parameters["FEV1"].Value = database.CheckNull(item.fev1, "-1232356");
			cmd.Parameters["PEF"].Value = database.CheckNull(item.pef, "-1232356");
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
		/// Updates the row selected by Anno, Revisione and CF. Those three columns appear only in
		/// the WHERE clause, so an update never moves a record to a different key. Codice is in the
		/// SET list, so it can change. Both timestamps are refreshed with GETDATE().
		/// </summary>
		private bool modifica(dati_SchedeReportisticaRespiratorie item)
		{
			SqlCommand cmd = new SqlCommand(@"update [SchedeReportisticaRespiratorie] SET 
				[Codice] = @Codice, [DataCompilazione] = @DataCompilazione, [NumRiacutizzazioni] = @NumRiacutizzazioni, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [ICD9CM] = @ICD9CM, [Famiglia] = @Famiglia, [Spirometria] = @Spirometria, [Ricoveri] = @Ricoveri, [GINA] = @GINA, [FEV1] = @FEV1, [PEF] = @PEF, [F0] = @F0, [F1] = @F1, [F2] = @F2, [F3] = @F3, [F4] = @F4, [F5] = @F5, [F6] = @F6, [F7] = @F7, [F8] = @F8, [F9] = @F9, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");
			cmd.Parameters.Add("Codice", SqlDbType.Int, 4);
			cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
			cmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
			cmd.Parameters.Add("NumRiacutizzazioni", SqlDbType.Int, 4);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 15);
			cmd.Parameters.Add("Famiglia", SqlDbType.Int, 4);
			cmd.Parameters.Add("Spirometria", SqlDbType.Bit, 2);
			cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
			cmd.Parameters.Add("GINA", SqlDbType.Int, 4);
			cmd.Parameters.Add("FEV1", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("PEF", SqlDbType.VarChar, 6);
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
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
			cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
			// Anno and Revisione are bound only to identify the row in the WHERE clause and are
			// not written.
			cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
			cmd.Parameters["Revisione"].Value = database.CheckNull(item.revisione, "-1232356");
			cmd.Parameters["NumRiacutizzazioni"].Value = database.CheckNull(item.numriacutizzazioni, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
			cmd.Parameters["Famiglia"].Value = database.CheckNull(item.famiglia, "-1232356");
			cmd.Parameters["Spirometria"].Value = database.CheckNull(item.spirometria, "-1232356");
			cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
			cmd.Parameters["GINA"].Value = database.CheckNull(item.gina, "-1232356");
			cmd.Parameters["FEV1"].Value = database.CheckNull(item.fev1, "-1232356");
			cmd.Parameters["PEF"].Value = database.CheckNull(item.pef, "-1232356");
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
		/// Builds an item from a result row. Nullable numeric, date and bit columns are copied only
		/// when they are not DBNull, so a NULL leaves the property at its default (0, false or
		/// DateTime.MinValue). Conversions go through Convert, so the column values must be
		/// convertible to int, DateTime or bool.
		/// </summary>
		private dati_SchedeReportisticaRespiratorie drToDataField(DataRow dr)
		{
			dati_SchedeReportisticaRespiratorie item = new dati_SchedeReportisticaRespiratorie();
			if (dr["Codice"] != DBNull.Value)
			{ item.codice = Convert.ToInt32(dr["Codice"]); }
			if (dr["DataCompilazione"] != DBNull.Value)
			{ item.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]); }
			if (dr["Anno"] != DBNull.Value)
			{ item.anno = Convert.ToInt32(dr["Anno"]); }
			if (dr["Revisione"] != DBNull.Value)
			{ item.revisione = Convert.ToInt32(dr["Revisione"]); }
			if (dr["NumRiacutizzazioni"] != DBNull.Value)
			{ item.numriacutizzazioni = Convert.ToInt32(dr["NumRiacutizzazioni"]); }
			// String columns use ToString, which turns DBNull into an empty string rather than
			// null.
			item.icd9cm = dr["ICD9CM"].ToString();
			if (dr["Famiglia"] != DBNull.Value)
			{ item.famiglia = Convert.ToInt32(dr["Famiglia"]); }
			if (dr["Spirometria"] != DBNull.Value)
			{ item.spirometria = Convert.ToBoolean(dr["Spirometria"]); }
			if (dr["Ricoveri"] != DBNull.Value)
			{ item.ricoveri = Convert.ToInt32(dr["Ricoveri"]); }
			if (dr["GINA"] != DBNull.Value)
			{ item.gina = Convert.ToInt32(dr["GINA"]); }
			item.fev1 = dr["FEV1"].ToString();
			item.pef = dr["PEF"].ToString();
			if (dr["F0"] != DBNull.Value)
			{ item.f0 = Convert.ToBoolean(dr["F0"]); }
			if (dr["F1"] != DBNull.Value)
			{ item.f1 = Convert.ToBoolean(dr["F1"]); }
			if (dr["F2"] != DBNull.Value)
			{ item.f2 = Convert.ToBoolean(dr["F2"]); }
			if (dr["F3"] != DBNull.Value)
			{ item.f3 = Convert.ToBoolean(dr["F3"]); }
			if (dr["F4"] != DBNull.Value)
			{ item.f4 = Convert.ToBoolean(dr["F4"]); }
			if (dr["F5"] != DBNull.Value)
			{ item.f5 = Convert.ToBoolean(dr["F5"]); }
			if (dr["F6"] != DBNull.Value)
			{ item.f6 = Convert.ToBoolean(dr["F6"]); }
			if (dr["F7"] != DBNull.Value)
			{ item.f7 = Convert.ToBoolean(dr["F7"]); }
			if (dr["F8"] != DBNull.Value)
			{ item.f8 = Convert.ToBoolean(dr["F8"]); }
			if (dr["F9"] != DBNull.Value)
			{ item.f9 = Convert.ToBoolean(dr["F9"]); }
			item.cf = dr["CF"].ToString();
			return item;
		}
		/// <summary>
		/// Saves by upsert: an invalid item returns false without touching the database. Otherwise
		/// it runs one read and then one write. For example, saving Anno 2020, Revisione 1 with a
		/// CF that has no row calls inserisci, and saving it again calls modifica.
		/// </summary>
		protected bool base_Salva(dati_SchedeReportisticaRespiratorie item)
		{
			if ((!item.IsValid()))
			{ return false; }
			// The check and the write are separate commands, so a row added by someone else in
			// between makes the insert run against an existing key.
			if (base_getItem(item.anno, item.revisione, item.cf) == null)
			{ return inserisci(item); }
			else
			{ return modifica(item); }
		}
}
