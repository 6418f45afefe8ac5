/*
 * Reads and writes rows of the PedBilancioAnnuale table as dati_PedBilancioAnnuale objects, for
 * derived classes to expose through the protected base_ methods. Each method builds its own
 * parameterized SqlCommand and passes it to the static database helper, so no state is held
 * between calls. Reads go through getDataTableFromCmd, and drToDataField turns every returned row
 * into an item. base_Salva checks the item with IsValid, looks it up by UID, then calls inserisci
 * for a new UID or modifica for an existing one. Writes stamp TIME_UPDATE and TIME_SINC with the
 * server's GETDATE() and USER_UPDATE with Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Windows;

public abstract class PedBilancioAnnualeBase
{
	/// <summary>
	/// Deletes the row with the given UID and returns true when database.Execute returns anything
	/// other than zero. A UID that matches no row gives false rather than an error.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [PedBilancioAnnuale] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;

		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Returns the first row whose UID matches, mapped through drToDataField, or null when the
	/// query finds no row. base_Salva relies on that null to choose between insert and update.
	/// </summary>
	protected dati_PedBilancioAnnuale base_getItem(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioAnnuale] 
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;

		DataTable lista = database.getDataTableFromCmd(ref cmd);

		dati_PedBilancioAnnuale item = null;
		if (lista.Rows.Count > 0)
		{
			item = drToDataField(lista.Rows[0]);
		}

		return item;
	}

	protected List<dati_PedBilancioAnnuale> base_getList(
	String codice
	)
	{
		// The constant "1=1" condition lets the optional filter below be appended with a plain "
		// AND ...", whether or not it is used.
		SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioAnnuale] 
				WHERE 1=1 ");

		// A null, empty or "-1" codice adds no filter, so the query returns every row in the
		// table. For example, base_getList("-1") lists all annual records.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// This is an exact match: "123" does not return a row whose Codice is "A1234". The
			// value stays a parameter.
			cmd.CommandText += " AND [PedBilancioAnnuale].Codice = @codice";
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}

		// An empty result gives an empty list, not null, so callers can loop over it without a
		// null check.
		DataTable lista = database.getDataTableFromCmd(ref cmd);

		List<dati_PedBilancioAnnuale> listaItems = new List<dati_PedBilancioAnnuale>();
		foreach (DataRow dr in lista.Rows)
		{
			listaItems.Add(this.drToDataField(dr));
		}

		return listaItems;
	}

	/// <summary>
	/// Inserts the item as a new row. The UID comes from the item, not from the database, so the
	/// caller must set it before saving.
	/// </summary>
	private bool inserisci(dati_PedBilancioAnnuale item)
	{
		// TIME_UPDATE and TIME_SINC take the server's GETDATE() rather than a client value, so
		// both columns hold the same moment for a given write.
		SqlCommand cmd = new SqlCommand(@"insert into [PedBilancioAnnuale] ([UID], [Codice], [Anno], [DataCompilazione], [Patologia], [CentriSpecRiab], [ProblemiCliniciUno], [ProblemiCliniciDue], [ProblemiCliniciTre], [ProblemiCliniciQuattro], [ProblemiSocialiUno], [ProblemiSocialiDue], [ProblemiSocialiTre], [ProblemiSocialiQuattro], [ProblemiSocialiCinque], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @Anno, @DataCompilazione, @Patologia, @CentriSpecRiab, @ProblemiCliniciUno, @ProblemiCliniciDue, @ProblemiCliniciTre, @ProblemiCliniciQuattro, @ProblemiSocialiUno, @ProblemiSocialiDue, @ProblemiSocialiTre, @ProblemiSocialiQuattro, @ProblemiSocialiCinque, GETDATE(), @USER_UPDATE, GETDATE())");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
		// The parameter sizes cap what is sent to the server. A 60-character Patologia would go
		// out as its first 50 characters, while the int.MaxValue fields are not cut at that
		// length.
		cmd.Parameters.Add("Patologia", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("CentriSpecRiab", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiCliniciUno", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiCliniciDue", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiCliniciTre", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiCliniciQuattro", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiSocialiUno", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiDue", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiTre", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiQuattro", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiCinque", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		// Each value passes through database.CheckNull with the same second argument before it is
		// assigned. The uid, anno and datacompilazione values are value types, so they are never
		// null here.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
		cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
		cmd.Parameters["Patologia"].Value = database.CheckNull(item.patologia, "-1232356");
		cmd.Parameters["CentriSpecRiab"].Value = database.CheckNull(item.centrispecriab, "-1232356");
		cmd.Parameters["ProblemiCliniciUno"].Value = database.CheckNull(item.problemicliniciuno, "-1232356");
		cmd.Parameters["ProblemiCliniciDue"].Value = database.CheckNull(item.problemiclinicidue, "-1232356");
		cmd.Parameters["ProblemiCliniciTre"].Value = database.CheckNull(item.problemiclinicitre, "-1232356");
		cmd.Parameters["ProblemiCliniciQuattro"].Value = database.CheckNull(item.problemicliniciquattro, "-1232356");
		cmd.Parameters["ProblemiSocialiUno"].Value = database.CheckNull(item.problemisocialiuno, "-1232356");
		cmd.Parameters["ProblemiSocialiDue"].Value = database.CheckNull(item.problemisocialidue, "-1232356");
		cmd.Parameters["ProblemiSocialiTre"].Value = database.CheckNull(item.problemisocialitre, "-1232356");
		cmd.Parameters["ProblemiSocialiQuattro"].Value = database.CheckNull(item.problemisocialiquattro, "-1232356");
		cmd.Parameters["ProblemiSocialiCinque"].Value = database.CheckNull(item.problemisocialicinque, "-1232356");
		// USER_UPDATE is taken from the login state, not from the item, so the row records whoever
		// is logged in when it is saved.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Updates every data column of the row matched by UID, with the same parameters and sizes as
	/// inserisci. The UID is used only in the WHERE clause and is never changed. If no row matches,
	/// database.Execute is expected to return zero and the method returns false.
	/// </summary>
	private bool modifica(dati_PedBilancioAnnuale item)
	{
		SqlCommand cmd = new SqlCommand(@"update [PedBilancioAnnuale] SET 
				[Codice] = @Codice, [Anno] = @Anno, [DataCompilazione] = @DataCompilazione, [Patologia] = @Patologia, [CentriSpecRiab] = @CentriSpecRiab, [ProblemiCliniciUno] = @ProblemiCliniciUno, [ProblemiCliniciDue] = @ProblemiCliniciDue, [ProblemiCliniciTre] = @ProblemiCliniciTre, [ProblemiCliniciQuattro] = @ProblemiCliniciQuattro, [ProblemiSocialiUno] = @ProblemiSocialiUno, [ProblemiSocialiDue] = @ProblemiSocialiDue, [ProblemiSocialiTre] = @ProblemiSocialiTre, [ProblemiSocialiQuattro] = @ProblemiSocialiQuattro, [ProblemiSocialiCinque] = @ProblemiSocialiCinque, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Anno", SqlDbType.Int, 4);
		cmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("Patologia", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("CentriSpecRiab", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiCliniciUno", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiCliniciDue", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiCliniciTre", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiCliniciQuattro", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("ProblemiSocialiUno", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiDue", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiTre", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiQuattro", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("ProblemiSocialiCinque", SqlDbType.VarChar, int.MaxValue);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
		cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
		cmd.Parameters["Patologia"].Value = database.CheckNull(item.patologia, "-1232356");
		cmd.Parameters["CentriSpecRiab"].Value = database.CheckNull(item.centrispecriab, "-1232356");
		cmd.Parameters["ProblemiCliniciUno"].Value = database.CheckNull(item.problemicliniciuno, "-1232356");
		cmd.Parameters["ProblemiCliniciDue"].Value = database.CheckNull(item.problemiclinicidue, "-1232356");
		cmd.Parameters["ProblemiCliniciTre"].Value = database.CheckNull(item.problemiclinicitre, "-1232356");
		cmd.Parameters["ProblemiCliniciQuattro"].Value = database.CheckNull(item.problemicliniciquattro, "-1232356");
		cmd.Parameters["ProblemiSocialiUno"].Value = database.CheckNull(item.problemisocialiuno, "-1232356");
		cmd.Parameters["ProblemiSocialiDue"].Value = database.CheckNull(item.problemisocialidue, "-1232356");
		cmd.Parameters["ProblemiSocialiTre"].Value = database.CheckNull(item.problemisocialitre, "-1232356");
		cmd.Parameters["ProblemiSocialiQuattro"].Value = database.CheckNull(item.problemisocialiquattro, "-1232356");
		cmd.Parameters["ProblemiSocialiCinque"].Value = database.CheckNull(item.problemisocialicinque, "-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Maps one DataRow to a new item. Only UID, Anno and DataCompilazione are tested for DBNull.
	/// When those columns are NULL they keep their defaults: Guid.Empty, 0 and DateTime.MinValue.
	/// </summary>
	private dati_PedBilancioAnnuale drToDataField(DataRow dr)
	{
		dati_PedBilancioAnnuale item = new dati_PedBilancioAnnuale();

		if (dr["UID"] != DBNull.Value)
		{
			// The UID is parsed from its string form, which turns the column value back into a
			// Guid.
			item.uid = Guid.Parse(dr["UID"].ToString());
		}
		// For the text columns, a NULL value becomes an empty string, because DBNull.ToString()
		// returns "". A save after a load therefore writes "" where NULL was.
		item.codice = dr["Codice"].ToString();
		if (dr["Anno"] != DBNull.Value)
		{
			item.anno = Convert.ToInt32(dr["Anno"]);
		}
		if (dr["DataCompilazione"] != DBNull.Value)
		{
			item.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]);
		}
		item.patologia = dr["Patologia"].ToString();
		item.centrispecriab = dr["CentriSpecRiab"].ToString();
		item.problemicliniciuno = dr["ProblemiCliniciUno"].ToString();
		item.problemiclinicidue = dr["ProblemiCliniciDue"].ToString();
		item.problemiclinicitre = dr["ProblemiCliniciTre"].ToString();
		item.problemicliniciquattro = dr["ProblemiCliniciQuattro"].ToString();
		item.problemisocialiuno = dr["ProblemiSocialiUno"].ToString();
		item.problemisocialidue = dr["ProblemiSocialiDue"].ToString();
		item.problemisocialitre = dr["ProblemiSocialiTre"].ToString();
		item.problemisocialiquattro = dr["ProblemiSocialiQuattro"].ToString();
		item.problemisocialicinque = dr["ProblemiSocialiCinque"].ToString();

		return item;
	}

	/// <summary>
	/// Saves the item and returns false without touching the database when IsValid fails. Otherwise
	/// it runs one extra select by UID to decide between insert and update. The result is whatever
	/// inserisci or modifica returns.
	/// </summary>
	protected bool base_Salva(dati_PedBilancioAnnuale item)
	{
		if (!item.IsValid())
		{
			return false;
		}

		if (base_getItem(item.uid) == null)
		{
			return this.inserisci(item);
		}
		else
		{
			return this.modifica(item);
		}
	}
}
