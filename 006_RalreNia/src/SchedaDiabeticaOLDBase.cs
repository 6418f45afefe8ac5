/*
 * Reads, deletes and saves rows of the SchedaDiabeticaOLD table, each addressed by the pair
 * RevAnno and Codice, and turns them into and out of dati_SchedaDiabeticaOLD objects. Every method
 * builds a parameterized SqlCommand and passes it to the database helper: Execute for writes and
 * deletes, getDataTableFromCmd for reads, whose rows drToDataField turns into objects. base_Salva
 * is the only non-private way to insert or update. It validates the item, looks up its key through
 * base_getItem and then calls inserisci or modifica. Both writes stamp TIME_UPDATE and TIME_SINC
 * with the server's GETDATE() and take USER_UPDATE from Global.CodiceMedicoLogin rather than from
 * the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract and exposing only protected members, so callers reach these operations through a
/// derived class.
/// </summary>
public abstract class SchedaDiabeticaOLDBase
{
	/// <summary>
	/// Deletes the row for the given key pair and returns true only when database.Execute returns a
	/// nonzero value.
	/// </summary>
	protected bool base_elimina(string revanno, string codice)
	{
		SqlCommand cmd = new SqlCommand("delete from [SchedaDiabeticaOLD] \r\n\t\t\t\tWHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		// The declared sizes match the key limits used throughout, 6 characters for RevAnno and 16
		// for Codice. SqlClient truncates a longer string to the declared size before sending it.
		cmd.Parameters.Add("RevAnno", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Returns the row for the key pair as an object, or null when the query yields no rows. If
	/// several rows came back, only the first would be mapped.
	/// </summary>
	protected dati_SchedaDiabeticaOLD base_getItem(string revanno, string codice)
	{
		SqlCommand cmd = new SqlCommand("select * from [SchedaDiabeticaOLD] \r\n\t\t\t\tWHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		cmd.Parameters.Add("RevAnno", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;
		DataTable dataTableFromCmd = database.getDataTableFromCmd(ref cmd);
		dati_SchedaDiabeticaOLD result = null;
		if (dataTableFromCmd.Rows.Count > 0)
		{
			result = drToDataField(dataTableFromCmd.Rows[0]);
		}
		return result;
	}

	/// <summary>
	/// Returns a list that is never null: empty when nothing matches, otherwise one object per row
	/// in the order the table returned them.
	/// </summary>
	protected List<dati_SchedaDiabeticaOLD> base_getList(string codice)
	{
		// The always-true 1=1 lets an optional filter be appended with a leading AND without
		// checking whether a WHERE condition already exists.
		SqlCommand cmd = new SqlCommand("select * from [SchedaDiabeticaOLD] \r\n\t\t\t\tWHERE 1=1 ");
		// Null, empty and "-1" all mean no filter. For example, codice "-1" leaves the command as
		// just WHERE 1=1, so every row in the table is read.
		if (codice != null && codice != "" && codice != "-1")
		{
			// This is an exact match, so "12" does not return codes such as "A12B".
			cmd.CommandText += " AND [SchedaDiabeticaOLD].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
		DataTable dataTableFromCmd = database.getDataTableFromCmd(ref cmd);
		List<dati_SchedaDiabeticaOLD> list = new List<dati_SchedaDiabeticaOLD>();
		foreach (DataRow row in dataTableFromCmd.Rows)
		{
			list.Add(drToDataField(row));
		}
		return list;
	}

	/// <summary>
	/// Inserts a new row built from every property of item. base_Salva calls it only after
	/// base_getItem found no row for the same key.
	/// </summary>
	private bool inserisci(dati_SchedaDiabeticaOLD item)
	{
		// Columns and VALUES are matched by position, so a column added to one list must be added
		// at the same place in the other. TIME_UPDATE and TIME_SINC take no parameter because the
		// server fills both with GETDATE().
		SqlCommand cmd = new SqlCommand("insert into [SchedaDiabeticaOLD] ([RevAnno], [Codice], [Fumo], [TipoDiabete], [Gestione], [Terapia], [Ipoglicemizzanti], [Ipertensione], [Dislipidemie], [Cardiopatia], [Vasculopatia], [Arteriopatia], [Retinopatia], [Nefropatia], [Neuropatia], [PiedeDiabetico], [Distrofie], [Statine], [Antipertensivi], [Antiaggreganti], [Altro], [DosaggioHB], [BMI], [DataPiano], [DataRevisione], [TIME_UPDATE], [USER_UPDATE], [DataHB], [DataBMI], [TIME_SINC])\r\n\t\t\t\t  VALUES (@RevAnno, @Codice, @Fumo, @TipoDiabete, @Gestione, @Terapia, @Ipoglicemizzanti, @Ipertensione, @Dislipidemie, @Cardiopatia, @Vasculopatia, @Arteriopatia, @Retinopatia, @Nefropatia, @Neuropatia, @PiedeDiabetico, @Distrofie, @Statine, @Antipertensivi, @Antiaggreganti, @Altro, @DosaggioHB, @BMI, @DataPiano, @DataRevisione, GETDATE(), @USER_UPDATE, @DataHB, @DataBMI, GETDATE())");
		cmd.Parameters.Add("RevAnno", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		// Fumo is sent as Bit, each byte-typed property as Variant, the two measures as Int and
		// the four dates as DateTime. Altro is limited to 100 characters and USER_UPDATE to 6.
		cmd.Parameters.Add("Fumo", SqlDbType.Bit, 2);
		cmd.Parameters.Add("TipoDiabete", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Gestione", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Terapia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Ipoglicemizzanti", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Ipertensione", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Dislipidemie", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Cardiopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Vasculopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Arteriopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Retinopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Nefropatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Neuropatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("PiedeDiabetico", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Distrofie", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Statine", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Antipertensivi", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Antiaggreganti", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Altro", SqlDbType.VarChar, 100);
		cmd.Parameters.Add("DosaggioHB", SqlDbType.Int, 4);
		cmd.Parameters.Add("BMI", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataPiano", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataRevisione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("DataHB", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataBMI", SqlDbType.DateTime, 16);
		// Every value taken from item, keys included, goes through database.CheckNull with the
		// same second argument before binding.
		cmd.Parameters["RevAnno"].Value = database.CheckNull(item.revanno, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Fumo"].Value = database.CheckNull(item.fumo, "-1232356");
		cmd.Parameters["TipoDiabete"].Value = database.CheckNull(item.tipodiabete, "-1232356");
		cmd.Parameters["Gestione"].Value = database.CheckNull(item.gestione, "-1232356");
		cmd.Parameters["Terapia"].Value = database.CheckNull(item.terapia, "-1232356");
		cmd.Parameters["Ipoglicemizzanti"].Value = database.CheckNull(item.ipoglicemizzanti, "-1232356");
		cmd.Parameters["Ipertensione"].Value = database.CheckNull(item.ipertensione, "-1232356");
		cmd.Parameters["Dislipidemie"].Value = database.CheckNull(item.dislipidemie, "-1232356");
		cmd.Parameters["Cardiopatia"].Value = database.CheckNull(item.cardiopatia, "-1232356");
		cmd.Parameters["Vasculopatia"].Value = database.CheckNull(item.vasculopatia, "-1232356");
		cmd.Parameters["Arteriopatia"].Value = database.CheckNull(item.arteriopatia, "-1232356");
		cmd.Parameters["Retinopatia"].Value = database.CheckNull(item.retinopatia, "-1232356");
		cmd.Parameters["Nefropatia"].Value = database.CheckNull(item.nefropatia, "-1232356");
		cmd.Parameters["Neuropatia"].Value = database.CheckNull(item.neuropatia, "-1232356");
		cmd.Parameters["PiedeDiabetico"].Value = database.CheckNull(item.piedediabetico, "-1232356");
		cmd.Parameters["Distrofie"].Value = database.CheckNull(item.distrofie, "-1232356");
		cmd.Parameters["Statine"].Value = database.CheckNull(item.statine, "-1232356");
		cmd.Parameters["Antipertensivi"].Value = database.CheckNull(item.antipertensivi, "-1232356");
		cmd.Parameters["Antiaggreganti"].Value = database.CheckNull(item.antiaggreganti, "-1232356");
		cmd.Parameters["Altro"].Value = database.CheckNull(item.altro, "-1232356");
		cmd.Parameters["DosaggioHB"].Value = database.CheckNull(item.dosaggiohb, "-1232356");
		cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
		cmd.Parameters["DataPiano"].Value = database.CheckNull(item.datapiano, "-1232356");
		cmd.Parameters["DataRevisione"].Value = database.CheckNull(item.datarevisione, "-1232356");
		// The user stamp comes from Global.CodiceMedicoLogin, not from item, so it reflects
		// whoever is logged in when the save runs.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
		cmd.Parameters["DataBMI"].Value = database.CheckNull(item.databmi, "-1232356");
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Overwrites every non-key column of the row found by item.revanno and item.codice. The key
	/// columns appear only in the WHERE clause, so an update can never move a row to another key.
	/// </summary>
	private bool modifica(dati_SchedaDiabeticaOLD item)
	{
		SqlCommand cmd = new SqlCommand("update [SchedaDiabeticaOLD] SET \r\n\t\t\t\t[Fumo] = @Fumo, [TipoDiabete] = @TipoDiabete, [Gestione] = @Gestione, [Terapia] = @Terapia, [Ipoglicemizzanti] = @Ipoglicemizzanti, [Ipertensione] = @Ipertensione, [Dislipidemie] = @Dislipidemie, [Cardiopatia] = @Cardiopatia, [Vasculopatia] = @Vasculopatia, [Arteriopatia] = @Arteriopatia, [Retinopatia] = @Retinopatia, [Nefropatia] = @Nefropatia, [Neuropatia] = @Neuropatia, [PiedeDiabetico] = @PiedeDiabetico, [Distrofie] = @Distrofie, [Statine] = @Statine, [Antipertensivi] = @Antipertensivi, [Antiaggreganti] = @Antiaggreganti, [Altro] = @Altro, [DosaggioHB] = @DosaggioHB, [BMI] = @BMI, [DataPiano] = @DataPiano, [DataRevisione] = @DataRevisione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [DataHB] = @DataHB, [DataBMI] = @DataBMI, TIME_SINC = GETDATE()\r\n\t\t\t\tWHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		cmd.Parameters.Add("RevAnno", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Fumo", SqlDbType.Bit, 2);
		cmd.Parameters.Add("TipoDiabete", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Gestione", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Terapia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Ipoglicemizzanti", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Ipertensione", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Dislipidemie", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Cardiopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Vasculopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Arteriopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Retinopatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Nefropatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Neuropatia", SqlDbType.Variant, 1);
		cmd.Parameters.Add("PiedeDiabetico", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Distrofie", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Statine", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Antipertensivi", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Antiaggreganti", SqlDbType.Variant, 1);
		cmd.Parameters.Add("Altro", SqlDbType.VarChar, 100);
		cmd.Parameters.Add("DosaggioHB", SqlDbType.Int, 4);
		cmd.Parameters.Add("BMI", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataPiano", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataRevisione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("DataHB", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataBMI", SqlDbType.DateTime, 16);
		// Unlike in inserisci, only Altro and the four dates go through database.CheckNull here.
		// The keys, Fumo, the byte flags and the two int measures are bound exactly as the item
		// holds them.
		cmd.Parameters["RevAnno"].Value = item.revanno;
		cmd.Parameters["Codice"].Value = item.codice;
		cmd.Parameters["Fumo"].Value = item.fumo;
		cmd.Parameters["TipoDiabete"].Value = item.tipodiabete;
		cmd.Parameters["Gestione"].Value = item.gestione;
		cmd.Parameters["Terapia"].Value = item.terapia;
		cmd.Parameters["Ipoglicemizzanti"].Value = item.ipoglicemizzanti;
		cmd.Parameters["Ipertensione"].Value = item.ipertensione;
		cmd.Parameters["Dislipidemie"].Value = item.dislipidemie;
		cmd.Parameters["Cardiopatia"].Value = item.cardiopatia;
		cmd.Parameters["Vasculopatia"].Value = item.vasculopatia;
		cmd.Parameters["Arteriopatia"].Value = item.arteriopatia;
		cmd.Parameters["Retinopatia"].Value = item.retinopatia;
		cmd.Parameters["Nefropatia"].Value = item.nefropatia;
		cmd.Parameters["Neuropatia"].Value = item.neuropatia;
		cmd.Parameters["PiedeDiabetico"].Value = item.piedediabetico;
		cmd.Parameters["Distrofie"].Value = item.distrofie;
		cmd.Parameters["Statine"].Value = item.statine;
		cmd.Parameters["Antipertensivi"].Value = item.antipertensivi;
		cmd.Parameters["Antiaggreganti"].Value = item.antiaggreganti;
		cmd.Parameters["Altro"].Value = database.CheckNull(item.altro, "-1232356");
		cmd.Parameters["DosaggioHB"].Value = item.dosaggiohb;
		cmd.Parameters["BMI"].Value = item.bmi;
		cmd.Parameters["DataPiano"].Value = database.CheckNull(item.datapiano, "-1232356");
		cmd.Parameters["DataRevisione"].Value = database.CheckNull(item.datarevisione, "-1232356");
		// As in inserisci, the user stamp is taken from Global rather than from the item.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
		cmd.Parameters["DataBMI"].Value = database.CheckNull(item.databmi, "-1232356");
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Builds an object from one row. A column holding DBNull is skipped, leaving its property at
	/// the type's default: a NULL BMI reads back as 0, a NULL Fumo as false and a NULL DataPiano as
	/// DateTime.MinValue.
	/// </summary>
	private dati_SchedaDiabeticaOLD drToDataField(DataRow dr)
	{
		dati_SchedaDiabeticaOLD dati_SchedaDiabeticaOLD = new dati_SchedaDiabeticaOLD();
		// The keys and Altro are read with ToString, so a NULL in those columns becomes an empty
		// string rather than null.
		dati_SchedaDiabeticaOLD.revanno = dr["RevAnno"].ToString();
		dati_SchedaDiabeticaOLD.codice = dr["Codice"].ToString();
		if (dr["Fumo"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.fumo = Convert.ToBoolean(dr["Fumo"]);
		}
		if (dr["TipoDiabete"] != DBNull.Value)
		{
			// Convert.ToByte throws OverflowException for a numeric value outside 0 to 255, so
			// these columns must stay within that range to be readable.
			dati_SchedaDiabeticaOLD.tipodiabete = Convert.ToByte(dr["TipoDiabete"]);
		}
		if (dr["Gestione"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.gestione = Convert.ToByte(dr["Gestione"]);
		}
		if (dr["Terapia"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.terapia = Convert.ToByte(dr["Terapia"]);
		}
		if (dr["Ipoglicemizzanti"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.ipoglicemizzanti = Convert.ToByte(dr["Ipoglicemizzanti"]);
		}
		if (dr["Ipertensione"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.ipertensione = Convert.ToByte(dr["Ipertensione"]);
		}
		if (dr["Dislipidemie"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.dislipidemie = Convert.ToByte(dr["Dislipidemie"]);
		}
		if (dr["Cardiopatia"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.cardiopatia = Convert.ToByte(dr["Cardiopatia"]);
		}
		if (dr["Vasculopatia"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.vasculopatia = Convert.ToByte(dr["Vasculopatia"]);
		}
		if (dr["Arteriopatia"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.arteriopatia = Convert.ToByte(dr["Arteriopatia"]);
		}
		if (dr["Retinopatia"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.retinopatia = Convert.ToByte(dr["Retinopatia"]);
		}
		if (dr["Nefropatia"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.nefropatia = Convert.ToByte(dr["Nefropatia"]);
		}
		if (dr["Neuropatia"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.neuropatia = Convert.ToByte(dr["Neuropatia"]);
		}
		if (dr["PiedeDiabetico"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.piedediabetico = Convert.ToByte(dr["PiedeDiabetico"]);
		}
		if (dr["Distrofie"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.distrofie = Convert.ToByte(dr["Distrofie"]);
		}
		if (dr["Statine"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.statine = Convert.ToByte(dr["Statine"]);
		}
		if (dr["Antipertensivi"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.antipertensivi = Convert.ToByte(dr["Antipertensivi"]);
		}
		if (dr["Antiaggreganti"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.antiaggreganti = Convert.ToByte(dr["Antiaggreganti"]);
		}
		dati_SchedaDiabeticaOLD.altro = dr["Altro"].ToString();
		if (dr["DosaggioHB"] != DBNull.Value)
		{
			// DosaggioHB and BMI are read as Int32, matching the Int parameters used when writing
			// them.
			dati_SchedaDiabeticaOLD.dosaggiohb = Convert.ToInt32(dr["DosaggioHB"]);
		}
		if (dr["BMI"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.bmi = Convert.ToInt32(dr["BMI"]);
		}
		// The four dates are checked for DBNull one by one, so any subset of them may be missing
		// in the table.
		if (dr["DataPiano"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.datapiano = Convert.ToDateTime(dr["DataPiano"]);
		}
		if (dr["DataRevisione"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.datarevisione = Convert.ToDateTime(dr["DataRevisione"]);
		}
		if (dr["DataHB"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.datahb = Convert.ToDateTime(dr["DataHB"]);
		}
		if (dr["DataBMI"] != DBNull.Value)
		{
			dati_SchedaDiabeticaOLD.databmi = Convert.ToDateTime(dr["DataBMI"]);
		}
		return dati_SchedaDiabeticaOLD;
	}

	/// <summary>
	/// Saves item and returns false without touching the database when item.IsValid() fails.
	/// Otherwise it returns the result of the insert or update it picks. A null item throws when
	/// IsValid is called.
	/// </summary>
	protected bool base_Salva(dati_SchedaDiabeticaOLD item)
	{
		if (!item.IsValid())
		{
			return false;
		}
		// The key lookup picks the write. For example, the first save of a given revanno and
		// codice pair inserts a row, and a second save with the same pair updates that row
		// instead.
		if (base_getItem(item.revanno, item.codice) == null)
		{
			return inserisci(item);
		}
		return modifica(item);
	}
}
