/*
 * Reads and writes rows of the AVita table, one row per Codice, and maps each row to and from a
 * dati_AVita object. Reads go through base_getItem and base_getList, which run a parameterized
 * select through database.getDataTableFromCmd and convert each DataRow with drToDataField. Writes
 * enter through base_Salva, which validates the item and looks up its Codice. It then calls the
 * private inserisci when no row exists, or modifica when one does. base_elimina removes a row by
 * Codice. Each column appears in the SQL text, in the parameter setup and in drToDataField, so a
 * column change must touch all three as well as the data class.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;


/// <summary>
/// Keeps no state between calls; each protected base_ method builds and runs its own SqlCommand,
/// and derived classes reach the table only through these methods.
/// </summary>
public abstract class AVitaBase {
	
	/// <summary>
	/// Deletes by exact Codice and returns true only when database.Execute returns a nonzero value;
	/// that return value is the only success signal a caller gets.
	/// </summary>
	protected bool base_elimina(string codice)
	{
		SqlCommand cmd = new SqlCommand(@"delete from [AVita] 
				WHERE [Codice] = @Codice");
		
		// Codice is sent as VarChar of size 16 in every command in this class; keep them aligned
		// if the key width changes.
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters["Codice"].Value = codice;

		return database.Execute(ref cmd) != 0;
	}
	

	/// <summary>
	/// Returns the matching row converted by drToDataField, or null when the select finds nothing;
	/// base_Salva relies on that null to choose between insert and update.
	/// </summary>
	protected dati_AVita base_getItem(string codice)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [AVita] 
				WHERE [Codice] = @Codice");
            
        	cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        	cmd.Parameters["Codice"].Value = codice;

        	DataTable dt = database.getDataTableFromCmd(ref cmd);
        	dati_AVita result = null;
        
        	// Only the first row is used; if several rows share a Codice, the rest are ignored.
        	if(dt.Rows.Count > 0)
        	{
           		result = drToDataField(dt.Rows[0]);
        	}

        	return result;
	}
	
	/// <summary>
	/// Lists rows whose Codice equals the given text. Null, empty or "-1" skips the filter and
	/// returns every row.
	/// </summary>
	protected List<dati_AVita> base_getList(string codice)
		
	{
        // WHERE 1=1 always holds, so the optional condition below can be appended with a plain AND
        // whether or not a filter is applied.
        SqlCommand cmd = new SqlCommand(@"select * from [AVita] 
				WHERE 1=1 ");
        
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
        	// The value stays a parameter and Codice must equal it. For example, "12" matches neither
        	// "0012A" nor "120".
        	cmd.CommandText += @" AND [AVita].Codice = @codice";
            cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
        	cmd.Parameters["codice"].Value = codice;
        }
                              
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        // An empty result gives an empty list, never null.
        List<dati_AVita> lista = new List<dati_AVita>();

        // Rows are converted in the order the server returns them; the query has no ORDER BY, so
        // callers should not depend on that order.
        foreach (DataRow dr in dt.Rows)
        {
				lista.Add(drToDataField(dr));
        }
        return lista;
	}

	
	
	
	
	
	/// <summary>
	/// Inserts a new row from item. TIME_UPDATE and TIME_SINC come from the server's GETDATE(), and
	/// USER_UPDATE comes from Global.CodiceMedicoLogin, so item cannot set any of the three. It is
	/// private and is reached only through base_Salva, after the existence check.
	/// </summary>
	private bool inserisci(dati_AVita item)
	{
		SqlCommand cmd = new SqlCommand(@"insert into [AVita] ([Codice], [Fuma], [EtaFum], [Sigarette], [Sigari], [Pipa], [Smesso], [Diminuito], [Alcool], [EtaAlc], [Terapie], [SmessoAlc], [Vino], [Liquori], [PReg], [DescRe], [Caffe], [Corretti], [DescCorretti], [AttMotoria], [DescMotoria], [Sport], [DescSport], [Animali], [Abitazione], [fumaaltro], [Droga], [EtaDr], [SmessoDr], [Eroina], [Cocaina], [Marijuana], [AltroDr], [TIME_UPDATE], [USER_UPDATE], [InvitoSmettere], [PedFumo], [PedSigaretta], [PedCamino], [PedScarico], [PedAltro], [TIME_SINC])
				  VALUES (@Codice, @Fuma, @EtaFum, @Sigarette, @Sigari, @Pipa, @Smesso, @Diminuito, @Alcool, @EtaAlc, @Terapie, @SmessoAlc, @Vino, @Liquori, @PReg, @DescRe, @Caffe, @Corretti, @DescCorretti, @AttMotoria, @DescMotoria, @Sport, @DescSport, @Animali, @Abitazione, @fumaaltro, @Droga, @EtaDr, @SmessoDr, @Eroina, @Cocaina, @Marijuana, @AltroDr, GETDATE(), @USER_UPDATE, @InvitoSmettere, @PedFumo, @PedSigaretta, @PedCamino, @PedScarico, @PedAltro, GETDATE())");
		
		// SqlClient binds parameters by name, so these Add calls need not follow the column order.
		// However, every @name in the text needs a matching Add here and a Value below, or
		// execution fails.
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Fuma", SqlDbType.Bit, 2);
		cmd.Parameters.Add("EtaFum", SqlDbType.Int, 4);
		cmd.Parameters.Add("Sigarette", SqlDbType.Int, 4);
		cmd.Parameters.Add("Sigari", SqlDbType.Int, 4);
		cmd.Parameters.Add("Pipa", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Smesso", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Diminuito", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Alcool", SqlDbType.Bit, 2);
		cmd.Parameters.Add("EtaAlc", SqlDbType.Int, 4);
		cmd.Parameters.Add("Terapie", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("SmessoAlc", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Vino", SqlDbType.Int, 4);
		cmd.Parameters.Add("Liquori", SqlDbType.Int, 4);
		cmd.Parameters.Add("PReg", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DescRe", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Caffe", SqlDbType.Int, 4);
		cmd.Parameters.Add("Corretti", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DescCorretti", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("AttMotoria", SqlDbType.Int, 4);
		cmd.Parameters.Add("DescMotoria", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Sport", SqlDbType.Int, 4);
		cmd.Parameters.Add("DescSport", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Animali", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Abitazione", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("fumaaltro", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Droga", SqlDbType.Bit, 2);
		cmd.Parameters.Add("EtaDr", SqlDbType.Int, 4);
		cmd.Parameters.Add("SmessoDr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Eroina", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Cocaina", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Marijuana", SqlDbType.Bit, 2);
		cmd.Parameters.Add("AltroDr", SqlDbType.Bit, 2);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("InvitoSmettere", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedFumo", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedSigaretta", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedCamino", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedScarico", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedAltro", SqlDbType.Bit, 2);
		// Every value from item except USER_UPDATE goes through database.CheckNull with the same
		// second argument; a newly added column should follow the same pattern.
		cmd.Parameters["Codice"].Value =  database.CheckNull(item.codice, @"-1232356");
		cmd.Parameters["Fuma"].Value =  database.CheckNull(item.fuma, @"-1232356");
		cmd.Parameters["EtaFum"].Value =  database.CheckNull(item.etafum, @"-1232356");
		cmd.Parameters["Sigarette"].Value =  database.CheckNull(item.sigarette, @"-1232356");
		cmd.Parameters["Sigari"].Value =  database.CheckNull(item.sigari, @"-1232356");
		cmd.Parameters["Pipa"].Value =  database.CheckNull(item.pipa, @"-1232356");
		cmd.Parameters["Smesso"].Value =  database.CheckNull(item.smesso, @"-1232356");
		cmd.Parameters["Diminuito"].Value =  database.CheckNull(item.diminuito, @"-1232356");
		cmd.Parameters["Alcool"].Value =  database.CheckNull(item.alcool, @"-1232356");
		cmd.Parameters["EtaAlc"].Value =  database.CheckNull(item.etaalc, @"-1232356");
		cmd.Parameters["Terapie"].Value =  database.CheckNull(item.terapie, @"-1232356");
		cmd.Parameters["SmessoAlc"].Value =  database.CheckNull(item.smessoalc, @"-1232356");
		cmd.Parameters["Vino"].Value =  database.CheckNull(item.vino, @"-1232356");
		cmd.Parameters["Liquori"].Value =  database.CheckNull(item.liquori, @"-1232356");
		cmd.Parameters["PReg"].Value =  database.CheckNull(item.preg, @"-1232356");
		cmd.Parameters["DescRe"].Value =  database.CheckNull(item.descre, @"-1232356");
		cmd.Parameters["Caffe"].Value =  database.CheckNull(item.caffe, @"-1232356");
		cmd.Parameters["Corretti"].Value =  database.CheckNull(item.corretti, @"-1232356");
		cmd.Parameters["DescCorretti"].Value =  database.CheckNull(item.desccorretti, @"-1232356");
		cmd.Parameters["AttMotoria"].Value =  database.CheckNull(item.attmotoria, @"-1232356");
		cmd.Parameters["DescMotoria"].Value =  database.CheckNull(item.descmotoria, @"-1232356");
		cmd.Parameters["Sport"].Value =  database.CheckNull(item.sport, @"-1232356");
		cmd.Parameters["DescSport"].Value =  database.CheckNull(item.descsport, @"-1232356");
		cmd.Parameters["Animali"].Value =  database.CheckNull(item.animali, @"-1232356");
		cmd.Parameters["Abitazione"].Value =  database.CheckNull(item.abitazione, @"-1232356");
		cmd.Parameters["fumaaltro"].Value =  database.CheckNull(item.fumaaltro, @"-1232356");
		cmd.Parameters["Droga"].Value =  database.CheckNull(item.droga, @"-1232356");
		cmd.Parameters["EtaDr"].Value =  database.CheckNull(item.etadr, @"-1232356");
		cmd.Parameters["SmessoDr"].Value =  database.CheckNull(item.smessodr, @"-1232356");
		cmd.Parameters["Eroina"].Value =  database.CheckNull(item.eroina, @"-1232356");
		cmd.Parameters["Cocaina"].Value =  database.CheckNull(item.cocaina, @"-1232356");
		cmd.Parameters["Marijuana"].Value =  database.CheckNull(item.marijuana, @"-1232356");
		cmd.Parameters["AltroDr"].Value =  database.CheckNull(item.altrodr, @"-1232356");
		// USER_UPDATE does not come from item and skips CheckNull; its parameter holds at most 6
		// characters.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["InvitoSmettere"].Value =  database.CheckNull(item.invitosmettere, @"-1232356");
		cmd.Parameters["PedFumo"].Value =  database.CheckNull(item.pedfumo, @"-1232356");
		cmd.Parameters["PedSigaretta"].Value =  database.CheckNull(item.pedsigaretta, @"-1232356");
		cmd.Parameters["PedCamino"].Value =  database.CheckNull(item.pedcamino, @"-1232356");
		cmd.Parameters["PedScarico"].Value =  database.CheckNull(item.pedscarico, @"-1232356");
		cmd.Parameters["PedAltro"].Value =  database.CheckNull(item.pedaltro, @"-1232356");

		return database.Execute(ref cmd) != 0;
	}
	
	/// <summary>
	/// Overwrites every data column of the row with item's values. Properties left at their
	/// defaults in item therefore replace stored values too. Codice appears only in the WHERE
	/// clause and is never changed, and TIME_UPDATE and TIME_SINC are reset to GETDATE().
	/// </summary>
	private bool modifica(dati_AVita item)
	{
		SqlCommand cmd = new SqlCommand(@"update [AVita] SET 
				[Fuma] = @Fuma, [EtaFum] = @EtaFum, [Sigarette] = @Sigarette, [Sigari] = @Sigari, [Pipa] = @Pipa, [Smesso] = @Smesso, [Diminuito] = @Diminuito, [Alcool] = @Alcool, [EtaAlc] = @EtaAlc, [Terapie] = @Terapie, [SmessoAlc] = @SmessoAlc, [Vino] = @Vino, [Liquori] = @Liquori, [PReg] = @PReg, [DescRe] = @DescRe, [Caffe] = @Caffe, [Corretti] = @Corretti, [DescCorretti] = @DescCorretti, [AttMotoria] = @AttMotoria, [DescMotoria] = @DescMotoria, [Sport] = @Sport, [DescSport] = @DescSport, [Animali] = @Animali, [Abitazione] = @Abitazione, [fumaaltro] = @fumaaltro, [Droga] = @Droga, [EtaDr] = @EtaDr, [SmessoDr] = @SmessoDr, [Eroina] = @Eroina, [Cocaina] = @Cocaina, [Marijuana] = @Marijuana, [AltroDr] = @AltroDr, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [InvitoSmettere] = @InvitoSmettere, [PedFumo] = @PedFumo, [PedSigaretta] = @PedSigaretta, [PedCamino] = @PedCamino, [PedScarico] = @PedScarico, [PedAltro] = @PedAltro, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice");
				
				// Same parameter names, types and sizes as inserisci; a column change must be made
				// in both.
				cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("Fuma", SqlDbType.Bit, 2);
		cmd.Parameters.Add("EtaFum", SqlDbType.Int, 4);
		cmd.Parameters.Add("Sigarette", SqlDbType.Int, 4);
		cmd.Parameters.Add("Sigari", SqlDbType.Int, 4);
		cmd.Parameters.Add("Pipa", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Smesso", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Diminuito", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Alcool", SqlDbType.Bit, 2);
		cmd.Parameters.Add("EtaAlc", SqlDbType.Int, 4);
		cmd.Parameters.Add("Terapie", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("SmessoAlc", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Vino", SqlDbType.Int, 4);
		cmd.Parameters.Add("Liquori", SqlDbType.Int, 4);
		cmd.Parameters.Add("PReg", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DescRe", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Caffe", SqlDbType.Int, 4);
		cmd.Parameters.Add("Corretti", SqlDbType.Bit, 2);
		cmd.Parameters.Add("DescCorretti", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("AttMotoria", SqlDbType.Int, 4);
		cmd.Parameters.Add("DescMotoria", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Sport", SqlDbType.Int, 4);
		cmd.Parameters.Add("DescSport", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Animali", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("Abitazione", SqlDbType.VarChar, 50);
		cmd.Parameters.Add("fumaaltro", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Droga", SqlDbType.Bit, 2);
		cmd.Parameters.Add("EtaDr", SqlDbType.Int, 4);
		cmd.Parameters.Add("SmessoDr", SqlDbType.Int, 4);
		cmd.Parameters.Add("Eroina", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Cocaina", SqlDbType.Bit, 2);
		cmd.Parameters.Add("Marijuana", SqlDbType.Bit, 2);
		cmd.Parameters.Add("AltroDr", SqlDbType.Bit, 2);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("InvitoSmettere", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedFumo", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedSigaretta", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedCamino", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedScarico", SqlDbType.Bit, 2);
		cmd.Parameters.Add("PedAltro", SqlDbType.Bit, 2);
		// As in inserisci, values go through database.CheckNull.
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, @"-1232356");
		cmd.Parameters["Fuma"].Value = database.CheckNull(item.fuma, @"-1232356");
		cmd.Parameters["EtaFum"].Value = database.CheckNull(item.etafum, @"-1232356");
		cmd.Parameters["Sigarette"].Value = database.CheckNull(item.sigarette, @"-1232356");
		cmd.Parameters["Sigari"].Value = database.CheckNull(item.sigari, @"-1232356");
		cmd.Parameters["Pipa"].Value = database.CheckNull(item.pipa, @"-1232356");
		cmd.Parameters["Smesso"].Value = database.CheckNull(item.smesso, @"-1232356");
		cmd.Parameters["Diminuito"].Value = database.CheckNull(item.diminuito, @"-1232356");
		cmd.Parameters["Alcool"].Value = database.CheckNull(item.alcool, @"-1232356");
		cmd.Parameters["EtaAlc"].Value = database.CheckNull(item.etaalc, @"-1232356");
		cmd.Parameters["Terapie"].Value = database.CheckNull(item.terapie, @"-1232356");
		cmd.Parameters["SmessoAlc"].Value = database.CheckNull(item.smessoalc, @"-1232356");
		cmd.Parameters["Vino"].Value = database.CheckNull(item.vino, @"-1232356");
		cmd.Parameters["Liquori"].Value = database.CheckNull(item.liquori, @"-1232356");
		cmd.Parameters["PReg"].Value = database.CheckNull(item.preg, @"-1232356");
		cmd.Parameters["DescRe"].Value = database.CheckNull(item.descre, @"-1232356");
		cmd.Parameters["Caffe"].Value = database.CheckNull(item.caffe, @"-1232356");
		cmd.Parameters["Corretti"].Value = database.CheckNull(item.corretti, @"-1232356");
		cmd.Parameters["DescCorretti"].Value = database.CheckNull(item.desccorretti, @"-1232356");
		cmd.Parameters["AttMotoria"].Value = database.CheckNull(item.attmotoria, @"-1232356");
		cmd.Parameters["DescMotoria"].Value = database.CheckNull(item.descmotoria, @"-1232356");
		cmd.Parameters["Sport"].Value = database.CheckNull(item.sport, @"-1232356");
		cmd.Parameters["DescSport"].Value = database.CheckNull(item.descsport, @"-1232356");
		cmd.Parameters["Animali"].Value = database.CheckNull(item.animali, @"-1232356");
		cmd.Parameters["Abitazione"].Value = database.CheckNull(item.abitazione, @"-1232356");
		cmd.Parameters["fumaaltro"].Value = database.CheckNull(item.fumaaltro, @"-1232356");
		cmd.Parameters["Droga"].Value = database.CheckNull(item.droga, @"-1232356");
		cmd.Parameters["EtaDr"].Value = database.CheckNull(item.etadr, @"-1232356");
		cmd.Parameters["SmessoDr"].Value = database.CheckNull(item.smessodr, @"-1232356");
		cmd.Parameters["Eroina"].Value = database.CheckNull(item.eroina, @"-1232356");
		cmd.Parameters["Cocaina"].Value = database.CheckNull(item.cocaina, @"-1232356");
		cmd.Parameters["Marijuana"].Value = database.CheckNull(item.marijuana, @"-1232356");
		cmd.Parameters["AltroDr"].Value = database.CheckNull(item.altrodr, @"-1232356");
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["InvitoSmettere"].Value = database.CheckNull(item.invitosmettere, @"-1232356");
		cmd.Parameters["PedFumo"].Value = database.CheckNull(item.pedfumo, @"-1232356");
		cmd.Parameters["PedSigaretta"].Value = database.CheckNull(item.pedsigaretta, @"-1232356");
		cmd.Parameters["PedCamino"].Value = database.CheckNull(item.pedcamino, @"-1232356");
		cmd.Parameters["PedScarico"].Value = database.CheckNull(item.pedscarico, @"-1232356");
		cmd.Parameters["PedAltro"].Value = database.CheckNull(item.pedaltro, @"-1232356");

		// base_Salva calls this only after base_getItem has found the row, so the WHERE clause
		// targets an existing Codice at the time of the check.
		return database.Execute(ref cmd) != 0;
	}
	
	/// <summary>
	/// Builds a dati_AVita from one DataRow. Each named column must exist in the row or the DataRow
	/// indexer throws; the select * queries in this class supply them all. TIME_UPDATE, USER_UPDATE
	/// and TIME_SINC are not read.
	/// </summary>
	private dati_AVita drToDataField(DataRow dr)
	{
		dati_AVita item = new dati_AVita();
		
		
		// Text columns use ToString, so a DBNull value becomes an empty string rather than null.
		item.codice = dr["Codice"].ToString();
		// Bit and int columns are copied only when not DBNull; otherwise the property keeps its
		// default of false or 0. As a result, a stored NULL and a stored 0 or false cannot be told
		// apart after loading.
		if (dr["Fuma"] != DBNull.Value)
		{
			item.fuma = Convert.ToBoolean(dr["Fuma"]);
		}
		if (dr["EtaFum"] != DBNull.Value)
		{
			item.etafum = Convert.ToInt32(dr["EtaFum"]);
		}
		if (dr["Sigarette"] != DBNull.Value)
		{
			item.sigarette = Convert.ToInt32(dr["Sigarette"]);
		}
		if (dr["Sigari"] != DBNull.Value)
		{
			item.sigari = Convert.ToInt32(dr["Sigari"]);
		}
		if (dr["Pipa"] != DBNull.Value)
		{
			item.pipa = Convert.ToBoolean(dr["Pipa"]);
		}
		item.smesso = dr["Smesso"].ToString();
		item.diminuito = dr["Diminuito"].ToString();
		if (dr["Alcool"] != DBNull.Value)
		{
			item.alcool = Convert.ToBoolean(dr["Alcool"]);
		}
		if (dr["EtaAlc"] != DBNull.Value)
		{
			item.etaalc = Convert.ToInt32(dr["EtaAlc"]);
		}
		item.terapie = dr["Terapie"].ToString();
		item.smessoalc = dr["SmessoAlc"].ToString();
		if (dr["Vino"] != DBNull.Value)
		{
			item.vino = Convert.ToInt32(dr["Vino"]);
		}
		if (dr["Liquori"] != DBNull.Value)
		{
			item.liquori = Convert.ToInt32(dr["Liquori"]);
		}
		if (dr["PReg"] != DBNull.Value)
		{
			item.preg = Convert.ToBoolean(dr["PReg"]);
		}
		item.descre = dr["DescRe"].ToString();
		if (dr["Caffe"] != DBNull.Value)
		{
			item.caffe = Convert.ToInt32(dr["Caffe"]);
		}
		if (dr["Corretti"] != DBNull.Value)
		{
			item.corretti = Convert.ToBoolean(dr["Corretti"]);
		}
		item.desccorretti = dr["DescCorretti"].ToString();
		if (dr["AttMotoria"] != DBNull.Value)
		{
			item.attmotoria = Convert.ToInt32(dr["AttMotoria"]);
		}
		item.descmotoria = dr["DescMotoria"].ToString();
		if (dr["Sport"] != DBNull.Value)
		{
			item.sport = Convert.ToInt32(dr["Sport"]);
		}
		item.descsport = dr["DescSport"].ToString();
		item.animali = dr["Animali"].ToString();
		item.abitazione = dr["Abitazione"].ToString();
		if (dr["fumaaltro"] != DBNull.Value)
		{
			item.fumaaltro = Convert.ToBoolean(dr["fumaaltro"]);
		}
		if (dr["Droga"] != DBNull.Value)
		{
			item.droga = Convert.ToBoolean(dr["Droga"]);
		}
		if (dr["EtaDr"] != DBNull.Value)
		{
			item.etadr = Convert.ToInt32(dr["EtaDr"]);
		}
		// SmessoDr is read as an int, matching its Int parameter, while Smesso and SmessoAlc are
		// text columns.
		if (dr["SmessoDr"] != DBNull.Value)
		{
			item.smessodr = Convert.ToInt32(dr["SmessoDr"]);
		}
		if (dr["Eroina"] != DBNull.Value)
		{
			item.eroina = Convert.ToBoolean(dr["Eroina"]);
		}
		if (dr["Cocaina"] != DBNull.Value)
		{
			item.cocaina = Convert.ToBoolean(dr["Cocaina"]);
		}
		if (dr["Marijuana"] != DBNull.Value)
		{
			item.marijuana = Convert.ToBoolean(dr["Marijuana"]);
		}
		if (dr["AltroDr"] != DBNull.Value)
		{
			item.altrodr = Convert.ToBoolean(dr["AltroDr"]);
		}
		if (dr["InvitoSmettere"] != DBNull.Value)
		{
			item.invitosmettere = Convert.ToBoolean(dr["InvitoSmettere"]);
		}
		if (dr["PedFumo"] != DBNull.Value)
		{
			item.pedfumo = Convert.ToBoolean(dr["PedFumo"]);
		}
		if (dr["PedSigaretta"] != DBNull.Value)
		{
			item.pedsigaretta = Convert.ToBoolean(dr["PedSigaretta"]);
		}
		if (dr["PedCamino"] != DBNull.Value)
		{
			item.pedcamino = Convert.ToBoolean(dr["PedCamino"]);
		}
		if (dr["PedScarico"] != DBNull.Value)
		{
			item.pedscarico = Convert.ToBoolean(dr["PedScarico"]);
		}
		if (dr["PedAltro"] != DBNull.Value)
		{
			item.pedaltro = Convert.ToBoolean(dr["PedAltro"]);
		}
					return item;
	}
	
	/// <summary>
	/// Returns the result of the insert or update. It returns false without touching the database
	/// when item.IsValid() fails. A null item throws NullReferenceException at the IsValid call.
	/// The existence check and the write are separate commands.
	/// </summary>
	protected bool base_Salva(dati_AVita item)
	{
		if (!item.IsValid()) return false;
		
		// Example: for codice "A7" with no row, base_getItem returns null and inserisci runs;
		// after that row exists, the same call goes to modifica.
		if (base_getItem(item.codice) == null) 
		{
			return inserisci(item);
		}
		else 
		{
			return modifica(item);
		}
	}	
}
