/*
 * Reads and writes rows of the SchedaDiabetica table, each identified by the pair RevAnno plus
 * Codice, and turns them into dati_SchedaDiabetica objects. Every query is a parameterized
 * SqlCommand handed to the database helper, and every row read passes through drToDataField.
 * Saving goes through base_Salva, which checks the item, looks up the key pair with base_getItem
 * and then runs either the private insert or the private update. Both writes stamp TIME_UPDATE and
 * TIME_SINC with the server clock and take USER_UPDATE from Global.CodiceMedicoLogin instead of
 * from the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// The class is abstract and its entry points are protected, so the table is reached only through a
/// subclass that exposes these methods.
/// </summary>
public abstract class SchedaDiabeticaBase
{
	/// <summary>
	/// Removes the row that matches both key parts. Returns true when database.Execute returns
	/// anything other than zero, and false when it returns zero.
	/// </summary>
	protected bool base_elimina(string revanno, string codice)
	{

		SqlCommand cmd = new SqlCommand(@"delete from [SchedaDiabetica] 
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		// The widths 6 and 16 for RevAnno and Codice are repeated in every command of this class,
		// so a change to the key columns must be made in all of them.
		cmd.Parameters.Add("RevAnno", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;

		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Returns the record for the key pair, or null when the query finds no row. base_Salva treats
	/// that null as the signal to insert rather than update.
	/// </summary>
	protected dati_SchedaDiabetica base_getItem(string revanno, string codice)
	{

		SqlCommand cmd = new SqlCommand(@"select * from [SchedaDiabetica] 
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		cmd.Parameters.Add("RevAnno", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;

		DataTable dt = database.getDataTableFromCmd(ref cmd);

		dati_SchedaDiabetica item = null;
		// If several rows share the key pair, only the first one returned is mapped and the rest
		// are ignored.
		if (dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}


	/// <summary>
	/// Lists records whose Codice equals the given text. A null, empty or "-1" argument applies
	/// no filter and returns every record in the table.
	/// </summary>
	protected List<dati_SchedaDiabetica> base_getList(string codice)
	{

		// The always-true 1=1 lets the optional filter below be appended with a plain AND, whether
		// or not a filter is used.
		SqlCommand cmd = new SqlCommand(@"select * from [SchedaDiabetica] 
				WHERE 1=1 ");

		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// The value stays a parameter and must equal Codice: "12" finds "12" but not "A120".
			cmd.CommandText += " AND [SchedaDiabetica].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}

		// The query has no ORDER BY, so the list comes back in whatever order the server yields
		// the rows.
		DataTable dt = database.getDataTableFromCmd(ref cmd);

		// An empty table or a code with no match gives an empty list, never null.
		List<dati_SchedaDiabetica> list = new List<dati_SchedaDiabetica>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}

		return list;
	}


	/// <summary>
	/// Adds a new row built from the item. It is private and is reached from base_Salva only after
	/// the lookup found no row with the same key pair.
	/// </summary>
	private bool inserisci(dati_SchedaDiabetica item)
	{

		// The column list and the VALUES list pair up by position, so a column added to one must
		// go in the same place in the other. TIME_UPDATE and TIME_SINC get GETDATE() on the server
		// rather than a parameter.
		SqlCommand cmd = new SqlCommand(@"insert into [SchedaDiabetica] ([RevAnno], [Codice], [Fumo], [TipoDiabete], [Gestione], [Terapia], [Ipoglicemizzanti], [Ipertensione], [Dislipidemie], [Cardiopatia], [Vasculopatia], [Arteriopatia], [Retinopatia], [Nefropatia], [Neuropatia], [PiedeDiabetico], [Distrofie], [Statine], [Antipertensivi], [Antiaggreganti], [Altro], [DosaggioHB], [BMI], [DataPiano], [DataRevisione], [TIME_UPDATE], [USER_UPDATE], [DataHB], [DataBMI], [TIME_SINC])
				  VALUES (@RevAnno, @Codice, @Fumo, @TipoDiabete, @Gestione, @Terapia, @Ipoglicemizzanti, @Ipertensione, @Dislipidemie, @Cardiopatia, @Vasculopatia, @Arteriopatia, @Retinopatia, @Nefropatia, @Neuropatia, @PiedeDiabetico, @Distrofie, @Statine, @Antipertensivi, @Antiaggreganti, @Altro, @DosaggioHB, @BMI, @DataPiano, @DataRevisione, GETDATE(), @USER_UPDATE, @DataHB, @DataBMI, GETDATE())");
		// Each @name used in the SQL needs a parameter of the same name added here, or the command
		// fails when it is executed.
		cmd.Parameters.Add("RevAnno", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		// Fumo is sent as Bit to match the bool property. The byte flags are sent as Variant, so
		// the SQL type sent follows the .NET type of the value assigned.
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
		// DosaggioHB and BMI are int on the item, so an item that never set them carries 0.
		cmd.Parameters.Add("DosaggioHB", SqlDbType.Int, 4);
		cmd.Parameters.Add("BMI", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataPiano", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataRevisione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("DataHB", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("DataBMI", SqlDbType.DateTime, 16);
		// Every value here goes through database.CheckNull with the same second argument. modifica
		// assigns values other than the dates directly, so an insert and an update of the same item can send different
		// values.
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
		// The stored user is whoever is logged in at save time, whatever the item held before.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
		cmd.Parameters["DataBMI"].Value = database.CheckNull(item.databmi, "-1232356");

		return (database.Execute(ref cmd) != 0);
	}


	/// <summary>
	/// Overwrites every non-key column of the row whose RevAnno and Codice match the item. The key
	/// columns appear only in the WHERE clause, so this method cannot change a record's key.
	/// </summary>
	private bool modifica(dati_SchedaDiabetica item)
	{

		// TIME_UPDATE and TIME_SINC are both reset to the server clock on each update, just as on
		// insert.
		SqlCommand cmd = new SqlCommand(@"update [SchedaDiabetica] SET 
				[Fumo] = @Fumo, [TipoDiabete] = @TipoDiabete, [Gestione] = @Gestione, [Terapia] = @Terapia, [Ipoglicemizzanti] = @Ipoglicemizzanti, [Ipertensione] = @Ipertensione, [Dislipidemie] = @Dislipidemie, [Cardiopatia] = @Cardiopatia, [Vasculopatia] = @Vasculopatia, [Arteriopatia] = @Arteriopatia, [Retinopatia] = @Retinopatia, [Nefropatia] = @Nefropatia, [Neuropatia] = @Neuropatia, [PiedeDiabetico] = @PiedeDiabetico, [Distrofie] = @Distrofie, [Statine] = @Statine, [Antipertensivi] = @Antipertensivi, [Antiaggreganti] = @Antiaggreganti, [Altro] = @Altro, [DosaggioHB] = @DosaggioHB, [BMI] = @BMI, [DataPiano] = @DataPiano, [DataRevisione] = @DataRevisione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [DataHB] = @DataHB, [DataBMI] = @DataBMI, TIME_SINC = GETDATE()
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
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
		cmd.Parameters["RevAnno"].Value = item.revanno;
		cmd.Parameters["Codice"].Value = item.codice;
		cmd.Parameters["Fumo"].Value = item.fumo;
		cmd.Parameters["TipoDiabete"].Value = item.tipodiabete;
		cmd.Parameters["Gestione"].Value = item.gestione;
		cmd.Parameters["Terapia"].Value = item.terapia;
		cmd.Parameters["Ipoglicemizzanti"].Value = item.ipoglicemizzanti;
		cmd.Parameters["Ipertensione"].Value = item.ipertensione;
		cmd.Parameters["Dislipidemie"].Value = item.dislipidemie;
		// Byte and int fields are sent as they stand. A row read with NULL in Cardiopatia comes
		// back from drToDataField holding 0, and saving it through here writes 0 into that column.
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
		cmd.Parameters["Altro"].Value = item.altro;
		cmd.Parameters["DosaggioHB"].Value = item.dosaggiohb;
		cmd.Parameters["BMI"].Value = item.bmi;
		// The four dates go through database.CheckNull as in inserisci. DateTime is a value type,
		// so a date that was NULL when read reaches this call as DateTime.MinValue, not null.
		cmd.Parameters["DataPiano"].Value = database.CheckNull(item.datapiano, "-1232356");
		cmd.Parameters["DataRevisione"].Value = database.CheckNull(item.datarevisione, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
		cmd.Parameters["DataBMI"].Value = database.CheckNull(item.databmi, "-1232356");

		return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Builds an item from one result row. Columns are indexed by name, so every column read here
	/// must be present in the select * result, or the DataRow indexer throws.
	/// </summary>
	private dati_SchedaDiabetica drToDataField(DataRow dr)
	{

		dati_SchedaDiabetica item = new dati_SchedaDiabetica();
		// Text columns use ToString, so a NULL RevAnno, Codice or Altro becomes an empty string
		// rather than null.
		item.revanno = dr["RevAnno"].ToString();
		item.codice = dr["Codice"].ToString();

		// NULL columns are skipped, leaving the property at its type default: false for Fumo, 0
		// for the byte and int fields, and DateTime.MinValue for the dates.
		if (dr["Fumo"] != DBNull.Value)
		{
			item.fumo = Convert.ToBoolean(dr["Fumo"]);
		}

		if (dr["TipoDiabete"] != DBNull.Value)
		{
			// Convert.ToByte throws OverflowException for a stored value outside 0 to 255, for
			// example 300, so one such row makes the whole read fail.
			item.tipodiabete = Convert.ToByte(dr["TipoDiabete"]);
		}

		if (dr["Gestione"] != DBNull.Value)
		{
			item.gestione = Convert.ToByte(dr["Gestione"]);
		}

		if (dr["Terapia"] != DBNull.Value)
		{
			item.terapia = Convert.ToByte(dr["Terapia"]);
		}

		if (dr["Ipoglicemizzanti"] != DBNull.Value)
		{
			item.ipoglicemizzanti = Convert.ToByte(dr["Ipoglicemizzanti"]);
		}

		if (dr["Ipertensione"] != DBNull.Value)
		{
			item.ipertensione = Convert.ToByte(dr["Ipertensione"]);
		}

		if (dr["Dislipidemie"] != DBNull.Value)
		{
			item.dislipidemie = Convert.ToByte(dr["Dislipidemie"]);
		}

		if (dr["Cardiopatia"] != DBNull.Value)
		{
			item.cardiopatia = Convert.ToByte(dr["Cardiopatia"]);
		}

		if (dr["Vasculopatia"] != DBNull.Value)
		{
			item.vasculopatia = Convert.ToByte(dr["Vasculopatia"]);
		}

		if (dr["Arteriopatia"] != DBNull.Value)
		{
			item.arteriopatia = Convert.ToByte(dr["Arteriopatia"]);
		}

		if (dr["Retinopatia"] != DBNull.Value)
		{
			item.retinopatia = Convert.ToByte(dr["Retinopatia"]);
		}

		if (dr["Nefropatia"] != DBNull.Value)
		{
			item.nefropatia = Convert.ToByte(dr["Nefropatia"]);
		}

		if (dr["Neuropatia"] != DBNull.Value)
		{
			item.neuropatia = Convert.ToByte(dr["Neuropatia"]);
		}

		if (dr["PiedeDiabetico"] != DBNull.Value)
		{
			item.piedediabetico = Convert.ToByte(dr["PiedeDiabetico"]);
		}

		if (dr["Distrofie"] != DBNull.Value)
		{
			item.distrofie = Convert.ToByte(dr["Distrofie"]);
		}

		if (dr["Statine"] != DBNull.Value)
		{
			item.statine = Convert.ToByte(dr["Statine"]);
		}

		if (dr["Antipertensivi"] != DBNull.Value)
		{
			item.antipertensivi = Convert.ToByte(dr["Antipertensivi"]);
		}

		if (dr["Antiaggreganti"] != DBNull.Value)
		{
			item.antiaggreganti = Convert.ToByte(dr["Antiaggreganti"]);
		}

		item.altro = dr["Altro"].ToString();

		if (dr["DosaggioHB"] != DBNull.Value)
		{
			// If the column holds a fractional number, Convert.ToInt32 rounds it to the nearest
			// integer, with ties going to the even one, so 24.5 becomes 24.
			item.dosaggiohb = Convert.ToInt32(dr["DosaggioHB"]);
		}

		if (dr["BMI"] != DBNull.Value)
		{
			item.bmi = Convert.ToInt32(dr["BMI"]);
		}

		if (dr["DataPiano"] != DBNull.Value)
		{
			item.datapiano = Convert.ToDateTime(dr["DataPiano"]);
		}

		if (dr["DataRevisione"] != DBNull.Value)
		{
			item.datarevisione = Convert.ToDateTime(dr["DataRevisione"]);
		}

		if (dr["DataHB"] != DBNull.Value)
		{
			item.datahb = Convert.ToDateTime(dr["DataHB"]);
		}

		if (dr["DataBMI"] != DBNull.Value)
		{
			item.databmi = Convert.ToDateTime(dr["DataBMI"]);
		}

		return item;
	}

	/// <summary>
	/// Inserts or updates depending on whether the key pair already exists. It returns false for an
	/// invalid item, or when the chosen write gets zero back from database.Execute. A valid item
	/// costs two round trips: the lookup, then the write.
	/// </summary>
	protected bool base_Salva(dati_SchedaDiabetica item)
	{
		// IsValid belongs to dati_SchedaDiabetica, and when it fails nothing is read or written. A
		// null item throws NullReferenceException here.
		if (!item.IsValid())
		{
			return false;
		}

		// Only existence is checked here. The fetched record is discarded, and the item's values
		// replace it entirely.
		if (base_getItem(item.revanno, item.codice) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
