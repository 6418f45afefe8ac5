/*
 * Maps the PedVaccinazioni table to dati_PedVaccinazioni objects, with each row keyed by the pair
 * Codice and Pr. Reads go through base_getItem and base_getList, which run a parameterized select
 * through database.getDataTableFromCmd and turn each DataRow into an object with drToDataField.
 * Writes go through base_Salva, which checks IsValid first and then uses base_getItem to choose
 * inserisci for a new key or modifica for an existing one. Both writers take USER_UPDATE from
 * Global.CodiceMedicoLogin and stamp TIME_UPDATE and TIME_SINC with the server's GETDATE().
 * base_elimina and both writers report success as a non-zero result from database.Execute.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Linq;

/// <summary>
/// Abstract, with only protected and private members, so callers reach these queries only through a
/// derived class.
/// </summary>
public abstract class PedVaccinazioniBase
{
	/// <summary>
	/// Deletes only the rows that match both key parts; the result is true when Execute returns
	/// non-zero and false when it returns 0.
	/// </summary>
	protected bool base_elimina(string codice, int pr)
	{
	    SqlCommand cmd = new SqlCommand(@"delete from [PedVaccinazioni] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
	    // Codice is sent as VarChar of at most 16 characters and Pr as a 4-byte Int; every query
	    // here uses the same sizes for the key.
	    cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
	    cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
	    cmd.Parameters["Codice"].Value = codice;
	    cmd.Parameters["Pr"].Value = pr;

	    return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Returns the matching row as an object, or null when no row has this key; base_Salva relies
	/// on that null to choose an insert over an update.
	/// </summary>
	protected dati_PedVaccinazioni base_getItem(string codice, int pr)
	{
	    SqlCommand cmd = new SqlCommand(@"select * from [PedVaccinazioni] 
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
	    cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
	    cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
	    cmd.Parameters["Codice"].Value = codice;
	    cmd.Parameters["Pr"].Value = pr;
	    DataTable dt = database.getDataTableFromCmd(ref cmd);
	    dati_PedVaccinazioni ret = null;

	    // If several rows share the key, only the first row the server returns is used.
	    if (dt.Rows.Count > 0)
	    {
		    ret = drToDataField(dt.Rows[0]);
	    }

	    return ret;
	}

	protected List<dati_PedVaccinazioni> base_getList(string codice)
	{
	    // The base text ends in WHERE 1=1 so the optional filter can always be appended with AND.
	    SqlCommand cmd = new SqlCommand(@"select * from [PedVaccinazioni] 
				WHERE 1=1 ");
	    // A codice of null, empty or "-1" adds no filter, so every row in the table is returned;
	    // any other value filters by it.
	    if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
	    {
	        // This is an exact match, so a codice of "12" does not return rows whose Codice is
	        // "312" or "1200".
	        cmd.CommandText += " AND [PedVaccinazioni].Codice = @codice";
	        cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
	        cmd.Parameters["codice"].Value = codice;
	    }
	    DataTable dt = database.getDataTableFromCmd(ref cmd);
	    List<dati_PedVaccinazioni> ret = new List<dati_PedVaccinazioni>();

	    // With no ORDER BY the list keeps the server's row order, and an empty result gives an
	    // empty list, never null.
	    foreach (DataRow dr in dt.Rows)
	    {
		    ret.Add(drToDataField(dr));
	    }
	    return ret;
	}

	/// <summary>
	/// Inserts a new row with Codice and Pr taken from the item; base_Salva calls it only after
	/// IsValid has passed and no row with that key was found.
	/// </summary>
	private bool inserisci(dati_PedVaccinazioni item)
	{
	    SqlCommand cmd = new SqlCommand(@"insert into [PedVaccinazioni] ([Codice], [Pr], [Vaccinazione], [DataVacc], [NomeComm], [Problema], [tipo], [TIME_UPDATE], [USER_UPDATE], [Dove], [Motivo], [Preparazione], [Lotto], [Scadenza], [Somministrazione], [CategReazione], [Reazione], [Note], [TIME_SINC])
				  VALUES (@Codice, @Pr, @Vaccinazione, @DataVacc, @NomeComm, @Problema, @tipo, GETDATE(), @USER_UPDATE, @Dove, @Motivo, @Preparazione, @Lotto, @Scadenza, @Somministrazione, @CategReazione, @Reazione, @Note, GETDATE())");
	    // Every column except TIME_UPDATE and TIME_SINC gets a parameter, because the SQL fills
	    // those two with GETDATE().
	    cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
	    cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Vaccinazione", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("DataVacc", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("NomeComm", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Problema", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("tipo", SqlDbType.Int, 4);
	    cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
	    cmd.Parameters.Add("Dove", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Motivo", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Preparazione", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("Lotto", SqlDbType.VarChar, 100);
	    cmd.Parameters.Add("Scadenza", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("Somministrazione", SqlDbType.Int, 4);
	    cmd.Parameters.Add("CategReazione", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Reazione", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Note", SqlDbType.VarChar, int.MaxValue);
	    // Every item value here goes through database.CheckNull with the same second argument, the
	    // int and DateTime fields included.
	    cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
	    cmd.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
	    cmd.Parameters["Vaccinazione"].Value = database.CheckNull(item.vaccinazione, "-1232356");
	    cmd.Parameters["DataVacc"].Value = database.CheckNull(item.datavacc, "-1232356");
	    cmd.Parameters["NomeComm"].Value = database.CheckNull(item.nomecomm, "-1232356");
	    cmd.Parameters["Problema"].Value = database.CheckNull(item.problema, "-1232356");
	    cmd.Parameters["tipo"].Value = database.CheckNull(item.tipo, "-1232356");
	    // USER_UPDATE is not read from the item: it is Global.CodiceMedicoLogin, declared as
	    // VarChar of 6 characters.
	    cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
	    cmd.Parameters["Dove"].Value = database.CheckNull(item.dove, "-1232356");
	    cmd.Parameters["Motivo"].Value = database.CheckNull(item.motivo, "-1232356");
	    cmd.Parameters["Preparazione"].Value = database.CheckNull(item.preparazione, "-1232356");
	    cmd.Parameters["Lotto"].Value = database.CheckNull(item.lotto, "-1232356");
	    cmd.Parameters["Scadenza"].Value = database.CheckNull(item.scadenza, "-1232356");
	    cmd.Parameters["Somministrazione"].Value = database.CheckNull(item.somministrazione, "-1232356");
	    cmd.Parameters["CategReazione"].Value = database.CheckNull(item.categreazione, "-1232356");
	    cmd.Parameters["Reazione"].Value = database.CheckNull(item.reazione, "-1232356");
	    cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");

	    return (database.Execute(ref cmd) != 0);
	}

    /// <summary>
    /// Rewrites every non-key column of the row found by Codice and Pr; the key columns themselves
    /// are never changed by this method.
    /// </summary>
    private bool modifica(dati_PedVaccinazioni item)
	{
	    // TIME_UPDATE and TIME_SINC are reset to server time on every update.
	    SqlCommand cmd = new SqlCommand(@"update [PedVaccinazioni] SET 
				[Vaccinazione] = @Vaccinazione, [DataVacc] = @DataVacc, [NomeComm] = @NomeComm, [Problema] = @Problema, [tipo] = @tipo, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Dove] = @Dove, [Motivo] = @Motivo, [Preparazione] = @Preparazione, [Lotto] = @Lotto, [Scadenza] = @Scadenza, [Somministrazione] = @Somministrazione, [CategReazione] = @CategReazione, [Reazione] = @Reazione, [Note] = @Note, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice AND [Pr] = @Pr");
	    cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
	    cmd.Parameters.Add("Pr", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Vaccinazione", SqlDbType.VarChar, 255);
	    cmd.Parameters.Add("DataVacc", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("NomeComm", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("Problema", SqlDbType.VarChar, int.MaxValue);
	    cmd.Parameters.Add("tipo", SqlDbType.Int, 4);
	    cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
	    cmd.Parameters.Add("Dove", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Motivo", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Preparazione", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("Lotto", SqlDbType.VarChar, 100);
	    cmd.Parameters.Add("Scadenza", SqlDbType.DateTime, 16);
	    cmd.Parameters.Add("Somministrazione", SqlDbType.Int, 4);
	    cmd.Parameters.Add("CategReazione", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Reazione", SqlDbType.Int, 4);
	    cmd.Parameters.Add("Note", SqlDbType.VarChar, int.MaxValue);
	    // As in inserisci, date and text values pass through CheckNull; the others are assigned as they are.
	    cmd.Parameters["Codice"].Value = item.codice;
	    cmd.Parameters["Pr"].Value = item.pr;
	    cmd.Parameters["Vaccinazione"].Value = database.CheckNull(item.vaccinazione, "-1232356");
	    cmd.Parameters["DataVacc"].Value = database.CheckNull(item.datavacc, "-1232356");
	    cmd.Parameters["NomeComm"].Value = database.CheckNull(item.nomecomm, "-1232356");
	    cmd.Parameters["Problema"].Value = database.CheckNull(item.problema, "-1232356");
	    cmd.Parameters["tipo"].Value = item.tipo;
	    cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
	    cmd.Parameters["Dove"].Value = item.dove;
	    cmd.Parameters["Motivo"].Value = item.motivo;
	    cmd.Parameters["Preparazione"].Value = database.CheckNull(item.preparazione, "-1232356");
	    cmd.Parameters["Lotto"].Value = database.CheckNull(item.lotto, "-1232356");
	    cmd.Parameters["Scadenza"].Value = database.CheckNull(item.scadenza, "-1232356");
	    cmd.Parameters["Somministrazione"].Value = item.somministrazione;
	    cmd.Parameters["CategReazione"].Value = item.categreazione;
	    cmd.Parameters["Reazione"].Value = item.reazione;
	    cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");

	    return (database.Execute(ref cmd) != 0);
	}

	/// <summary>
	/// Builds an object from one row by column name, so the select must return every column read
	/// here. Text columns use ToString, so a NULL comes back as an empty string. Numeric and date
	/// columns are read only when they are not DBNull; otherwise they keep the value a new
	/// dati_PedVaccinazioni starts with.
	/// </summary>
	private dati_PedVaccinazioni drToDataField(DataRow dr)
	{
	    dati_PedVaccinazioni item = new dati_PedVaccinazioni();
	    item.codice = dr["Codice"].ToString();
	    if (dr["Pr"] != DBNull.Value)
	    {
	       item.pr = Convert.ToInt32(dr["Pr"]);
	    }
	    item.vaccinazione = dr["Vaccinazione"].ToString();
	    if (dr["DataVacc"] != DBNull.Value)
	    {
	       item.datavacc = Convert.ToDateTime(dr["DataVacc"]);
	    }
	    item.nomecomm = dr["NomeComm"].ToString();
	    item.problema = dr["Problema"].ToString();
	    if (dr["tipo"] != DBNull.Value)
	    {
	       item.tipo = Convert.ToInt32(dr["tipo"]);
	    }
	    if (dr["Dove"] != DBNull.Value)
	    {
	       item.dove = Convert.ToInt32(dr["Dove"]);
	    }
	    if (dr["Motivo"] != DBNull.Value)
	    {
	       item.motivo = Convert.ToInt32(dr["Motivo"]);
	    }
	    if (dr["Preparazione"] != DBNull.Value)
	    {
	       item.preparazione = Convert.ToDateTime(dr["Preparazione"]);
	    }
	    item.lotto = dr["Lotto"].ToString();
	    if (dr["Scadenza"] != DBNull.Value)
	    {
	       item.scadenza = Convert.ToDateTime(dr["Scadenza"]);
	    }
	    if (dr["Somministrazione"] != DBNull.Value)
	    {
	       item.somministrazione = Convert.ToInt32(dr["Somministrazione"]);
	    }
	    if (dr["CategReazione"] != DBNull.Value)
	    {
	       item.categreazione = Convert.ToInt32(dr["CategReazione"]);
	    }
	    if (dr["Reazione"] != DBNull.Value)
	    {
	       item.reazione = Convert.ToInt32(dr["Reazione"]);
	    }
	    item.note = dr["Note"].ToString();

	    return item;
	}

	/// <summary>
	/// An invalid item returns false before any query runs. Otherwise base_getItem looks up codice
	/// and pr: null leads to inserisci, anything else to modifica. Example: an item with codice
	/// "A1" and pr 2 and no such row is inserted; saving it again updates that row.
	/// </summary>
	protected bool base_Salva(dati_PedVaccinazioni item)
	{
		if (!item.IsValid())
		{
		    return false;
		}
		if (base_getItem(item.codice, item.pr) == null)
		{
		    return inserisci(item);
		}

		return modifica(item);
	}
}
