/*
 * Reads and writes rows of the EsitiEsamiLab table through parameterized SqlCommand objects passed
 * to the database helper. Rows are identified by four columns together: DataPresc, CodicePaz,
 * CodiceEsame and Pr. base_getItem and base_getList turn each returned DataRow into a
 * dati_EsitiEsamiLab through drToDataField. base_Salva checks the item with IsValid and then looks
 * its key up with base_getItem. It calls the private inserisci when nothing came back and modifica
 * when a row exists. Both writes stamp TIME_UPDATE and TIME_SINC with the server clock and
 * USER_UPDATE with Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

	public abstract class EsitiEsamiLabBase
	{
		/// <summary>
		/// Deletes the row that matches all four key values at once. It returns true whenever
		/// database.Execute gives back anything other than 0.
		/// </summary>
		protected bool base_elimina(DateTime datapresc, string codicepaz, string codiceesame, int pr)
		{
			SqlCommand cmd = new SqlCommand();
			cmd.CommandText = @"delete from [EsitiEsamiLab] 
				WHERE [DataPresc] = @DataPresc AND [CodicePaz] = @CodicePaz AND [CodiceEsame] = @CodiceEsame AND [Pr] = @Pr";
			cmd.Parameters.Add("DataPresc", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("CodicePaz", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("CodiceEsame", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
			cmd.Parameters["DataPresc"].Value=datapresc;
			cmd.Parameters["CodicePaz"].Value=codicepaz;
			cmd.Parameters["CodiceEsame"].Value=codiceesame;
			cmd.Parameters["Pr"].Value=pr;
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Uses the same four-column key as base_elimina. base_Salva also calls this to decide
		/// between insert and update.
		/// </summary>
		protected dati_EsitiEsamiLab base_getItem(DateTime datapresc, string codicepaz, string codiceesame, int pr)
		{
			SqlCommand cmd = new SqlCommand();
			cmd.CommandText = @"select * from [EsitiEsamiLab] 
				WHERE [DataPresc] = @DataPresc AND [CodicePaz] = @CodicePaz AND [CodiceEsame] = @CodiceEsame AND [Pr] = @Pr";
			cmd.Parameters.Add("DataPresc", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("CodicePaz", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("CodiceEsame", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
			cmd.Parameters["DataPresc"].Value=datapresc;
			cmd.Parameters["CodicePaz"].Value=codicepaz;
			cmd.Parameters["CodiceEsame"].Value=codiceesame;
			cmd.Parameters["Pr"].Value=pr;
			DataTable dt=database.getDataTableFromCmd(ref cmd);
			dati_EsitiEsamiLab item=null;
			// With no matching row the result stays null. If several rows came back, only the
			// first is mapped.
			if (dt.Rows.Count>0)
			{
				item=drToDataField(dt.Rows[0]);
			}
			return item;
		}
		protected List<dati_EsitiEsamiLab> base_getList()
		{
			SqlCommand cmd = new SqlCommand();
			// WHERE 1=1 filters nothing, so every row in the table is loaded. There is no ORDER
			// BY, so the list order is whatever the server returns.
			cmd.CommandText = @"select * from [EsitiEsamiLab] 
				WHERE 1=1 ";

			DataTable dt=database.getDataTableFromCmd(ref cmd);

			List<dati_EsitiEsamiLab> ret=new List<dati_EsitiEsamiLab>();
			foreach (DataRow dr in dt.Rows)
			{
				ret.Add(drToDataField(dr));
			}
			return ret;
		}

		private bool inserisci(dati_EsitiEsamiLab item)
		{

			SqlCommand cmd = new SqlCommand();
			// TIME_UPDATE and TIME_SINC are filled by GETDATE() on the server rather than from the
			// item. That is why no parameters exist for them.
			cmd.CommandText = @"insert into [EsitiEsamiLab] ([DataPresc], [CodicePaz], [CodiceEsame], [Laboratorio], [DataEff], [DataReg], [RisNum], [RisTesto], [ValMin], [ValMax], [TIME_UPDATE], [USER_UPDATE], [Pr], [TIME_SINC])
				  VALUES (@DataPresc, @CodicePaz, @CodiceEsame, @Laboratorio, @DataEff, @DataReg, @RisNum, @RisTesto, @ValMin, @ValMax, GETDATE(), @USER_UPDATE, @Pr, GETDATE())";
			cmd.Parameters.Add("DataPresc", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("CodicePaz", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("CodiceEsame", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("Laboratorio", SqlDbType.VarChar, 50);
			cmd.Parameters.Add("DataEff", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("DataReg", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("RisNum", SqlDbType.Float, 8);
			cmd.Parameters.Add("RisTesto", SqlDbType.VarChar, 200);
			cmd.Parameters.Add("ValMin", SqlDbType.Float, 8);
			cmd.Parameters.Add("ValMax", SqlDbType.Float, 8);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
			// The key values are written exactly as the item holds them. The caller chooses
			// DataPresc, CodicePaz, CodiceEsame and Pr, and nothing here generates them.
			cmd.Parameters["DataPresc"].Value = database.CheckNull(item.datapresc, "-1232356");
			cmd.Parameters["CodicePaz"].Value = database.CheckNull(item.codicepaz, "-1232356");
			cmd.Parameters["CodiceEsame"].Value = database.CheckNull(item.codiceesame, "-1232356");
			cmd.Parameters["Laboratorio"].Value = database.CheckNull(item.laboratorio, "-1232356");
			cmd.Parameters["DataEff"].Value = database.CheckNull(item.dataeff, "-1232356");
			cmd.Parameters["DataReg"].Value = database.CheckNull(item.datareg, "-1232356");
			cmd.Parameters["RisNum"].Value = database.CheckNull(item.risnum, "-1232356");
			cmd.Parameters["RisTesto"].Value = database.CheckNull(item.ristesto, "-1232356");
			cmd.Parameters["ValMin"].Value = database.CheckNull(item.valmin, "-1232356");
			cmd.Parameters["ValMax"].Value = database.CheckNull(item.valmax, "-1232356");
			// The editing user comes from Global.CodiceMedicoLogin at save time, never from the
			// item.
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
			return (database.Execute(ref cmd) != 0);
		}

		private bool modifica(dati_EsitiEsamiLab item)
		{

			SqlCommand cmd = new SqlCommand();
			// The four key columns appear only in the WHERE clause, so an update never changes a
			// row's key. If a caller edits datapresc, codicepaz, codiceesame or pr on a loaded
			// item, base_Salva finds no row for the new key and inserts a second row, leaving the
			// old one in place.
			cmd.CommandText = @"update [EsitiEsamiLab] SET 
				[Laboratorio] = @Laboratorio, [DataEff] = @DataEff, [DataReg] = @DataReg, [RisNum] = @RisNum, [RisTesto] = @RisTesto, [ValMin] = @ValMin, [ValMax] = @ValMax, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [DataPresc] = @DataPresc AND [CodicePaz] = @CodicePaz AND [CodiceEsame] = @CodiceEsame AND [Pr] = @Pr";
			cmd.Parameters.Add("DataPresc", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("CodicePaz", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("CodiceEsame", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("Laboratorio", SqlDbType.VarChar, 50);
			cmd.Parameters.Add("DataEff", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("DataReg", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("RisNum", SqlDbType.Float, 8);
			cmd.Parameters.Add("RisTesto", SqlDbType.VarChar, 200);
			cmd.Parameters.Add("ValMin", SqlDbType.Float, 8);
			cmd.Parameters.Add("ValMax", SqlDbType.Float, 8);
			cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
			cmd.Parameters["DataPresc"].Value=database.CheckNull(item.datapresc, "-1232356");
			cmd.Parameters["CodicePaz"].Value=database.CheckNull(item.codicepaz, "-1232356");
			cmd.Parameters["CodiceEsame"].Value=database.CheckNull(item.codiceesame, "-1232356");
			cmd.Parameters["Laboratorio"].Value=database.CheckNull(item.laboratorio, "-1232356");
			cmd.Parameters["DataEff"].Value=database.CheckNull(item.dataeff, "-1232356");
			cmd.Parameters["DataReg"].Value=database.CheckNull(item.datareg, "-1232356");
			cmd.Parameters["RisNum"].Value=database.CheckNull(item.risnum, "-1232356");
			cmd.Parameters["RisTesto"].Value=database.CheckNull(item.ristesto, "-1232356");
			cmd.Parameters["ValMin"].Value=database.CheckNull(item.valmin, "-1232356");
			cmd.Parameters["ValMax"].Value=database.CheckNull(item.valmax, "-1232356");
			cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["Pr"].Value=database.CheckNull(item.pr, "-1232356");
			return (database.Execute(ref cmd) != 0);
		}

		/// <summary>
		/// Columns holding DBNull leave the property at its default: 0001-01-01 for dates and 0 for
		/// numbers. String columns go through ToString, which turns DBNull into an empty string. So
		/// a NULL RisNum and a stored 0 look the same after mapping. A row with a NULL DataEff
		/// comes back with dataeff.Year == 1, which base_IsValid rejects if the item is saved again
		/// unchanged.
		/// </summary>
		private dati_EsitiEsamiLab drToDataField(DataRow dr)
		{
			dati_EsitiEsamiLab item=new dati_EsitiEsamiLab();
			if (dr["DataPresc"]!=DBNull.Value)
			{
				item.datapresc=Convert.ToDateTime(dr["DataPresc"]);
			}
			item.codicepaz=dr["CodicePaz"].ToString();
			item.codiceesame=dr["CodiceEsame"].ToString();
			item.laboratorio=dr["Laboratorio"].ToString();
			if (dr["DataEff"]!=DBNull.Value)
			{
				item.dataeff=Convert.ToDateTime(dr["DataEff"]);
			}
			if (dr["DataReg"]!=DBNull.Value)
			{
				item.datareg=Convert.ToDateTime(dr["DataReg"]);
			}
			if (dr["RisNum"]!=DBNull.Value)
			{
				item.risnum=Convert.ToDouble(dr["RisNum"]);
			}
			item.ristesto=dr["RisTesto"].ToString();
			if (dr["ValMin"]!=DBNull.Value)
			{
				item.valmin=Convert.ToDouble(dr["ValMin"]);
			}
			if (dr["ValMax"]!=DBNull.Value)
			{
				item.valmax=Convert.ToDouble(dr["ValMax"]);
			}
			if (dr["Pr"]!=DBNull.Value)
			{
				item.pr=Convert.ToInt32(dr["Pr"]);
			}
			return item;
		}

		/// <summary>
		/// An invalid item returns false before any database access. Otherwise the result is
		/// whatever the chosen write returns.
		/// </summary>
		protected bool base_Salva(dati_EsitiEsamiLab item)
		{
			if (!item.IsValid())
				return false;

			// Existence is decided by a separate select just before the write. For example, a new
			// key gives null here and goes to inserisci, while a key already stored goes to
			// modifica.
			if (base_getItem(item.datapresc, item.codicepaz, item.codiceesame, item.pr)==null)
			{
				return inserisci(item);
			} else {
				return modifica(item);
			}
		}
	}
