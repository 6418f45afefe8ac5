/*
 * Reads, lists, saves and deletes rows of the SchedaDiabeticaNA5 table, where each row is keyed by
 * the pair RevAnno and Codice. Data moves between SQL commands and dati_SchedaDiabeticaNA5
 * objects. Every method builds a parameterised SqlCommand and passes it to the shared database
 * helper, which either executes it or fills a DataTable from it. Rows read back become objects
 * through drToDataField, which serves both the single-row query and the list query. Saving goes
 * through base_Salva: it validates the object, looks up its key with base_getItem and then calls
 * the private insert or update routine.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Linq;

/// <summary>
/// Classe per gestione database [SchedaDiabeticaNA5]
/// </summary>
public abstract class SchedaDiabeticaNA5Base
{
    /// <summary>
    /// Funzione per eliminare record dal database
    /// </summary>
    /// <param name="revanno">Valore chiave</param>
    /// <param name="codice">Valore chiave</param>
    /// <returns>True o False in base all'esito dell'operazione</returns>
    protected bool base_elimina(String revanno, String codice)
    {
        // Both key values must match exactly, so at most the one form for that year and code is
        // removed.
        var cmd = new System.Data.SqlClient.SqlCommand(@"delete from [SchedaDiabeticaNA5] 
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		
		// The declared sizes follow the key columns, 6 characters for RevAnno and 16 for Codice.
		// base_getItem and modifica declare the same pair when they match on the key.
		cmd.Parameters.Add("RevAnno",SqlDbType.VarChar, 6); 		
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16); 		

		// Unlike inserisci and modifica, the key values go into the parameters directly, without
		// passing through database.CheckNull.
		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;

		// Success depends only on database.Execute returning something other than zero. The number
		// itself is discarded.
		return (database.Execute(ref cmd) != 0);
	}
	
    /// <summary>
    /// Funzione per ottenere record dal database
    /// </summary>
    /// <param name="revanno">Valore chiave</param>
    /// <param name="codice">Valore chiave</param>
    /// <returns>Ritorna oggetto di tipo dati_SchedaDiabeticaNA5</returns>
    protected dati_SchedaDiabeticaNA5 base_getItem(String revanno, String codice)
    {
        // Because the query uses select *, drToDataField relies on every column it reads coming
        // back by name. A missing column makes the DataRow lookup throw an ArgumentException.
        var cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaDiabeticaNA5] 
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		
		// These are the same key sizes as in base_elimina and modifica, so a key is matched the
		// same way for reading, updating and deleting.
		cmd.Parameters.Add("RevAnno",SqlDbType.VarChar, 6); 		
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16); 		

		cmd.Parameters["RevAnno"].Value = revanno;
		cmd.Parameters["Codice"].Value = codice;

		// The rows come back in a DataTable, and only its row count and first row are used below.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
        // null is the not-found result. base_Salva tests for exactly this value to choose between
        // insert and update.
        dati_SchedaDiabeticaNA5 x = null;

		// Only the first row is converted. The key pair is expected to select at most one row, so
		// any further rows would be ignored.
		if (dt.Rows.Count>0)
		{
            // The conversion is the same one base_getList applies to each row, so a form looks
            // identical whether it was fetched alone or in a list.
            x = drToDataField(dt.Rows[0]);
		}

        // The result is null when no row matches, otherwise a new object built from the row.
        return x;
	}

	
    /// <summary>
    /// Funzione per ottenere record dal database
    /// </summary>
	/// <param name="codice">Valore di ricerca</param>
    /// <returns>Ritorna oggetto di tipo List<dati_SchedaDiabeticaNA5></returns>
    protected List<dati_SchedaDiabeticaNA5> base_getList(String codice)
    {
        // WHERE 1=1 is always true. It lets the optional filter below be appended as a plain " AND
        // ..." clause whether or not it is added.
        var cmd = new System.Data.SqlClient.SqlCommand(@"select * from [SchedaDiabeticaNA5] 
				WHERE 1=1 ");
		
		// Null, an empty string and "-1" all mean no filter, so the list returns every form in the
		// table. Any other value is an exact match: "12" finds neither "A12B" nor "120".
		if( (codice != null) && (codice.ToString()!="") && (codice.ToString()!="-1")){

			// The search text is a parameter compared with Codice as it is.
			cmd.CommandText += @" AND [SchedaDiabeticaNA5].Codice = @codice";
		
			// The filter parameter has the same 16-character size as the Codice key in the other
			// commands.
			cmd.Parameters.Add("codice",SqlDbType.VarChar, 16); 		

			cmd.Parameters["codice"].Value = codice;
		}

		// The query runs whether or not the filter was added, so without a filter the whole table
		// is loaded into one DataTable.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
        // The list starts empty and stays empty when no row matches, so callers get an empty list
        // rather than null.
        List<dati_SchedaDiabeticaNA5> ls = new List<dati_SchedaDiabeticaNA5>();

        // Rows are converted in the order the DataTable holds them. The query has no ORDER BY, so
        // that order is whatever SQL Server returns.
        foreach (DataRow dr in dt.Rows)
        {
            ls.Add(drToDataField(dr));
        }

        return ls;
	}

    /// <summary>
    /// Funzione per inserire in database
    /// </summary>
    /// <param name="item">Oggetto contenente dati da inserire</param>
    /// <returns>True o False in base all'esito dell'operazione</returns>
    private bool inserisci(dati_SchedaDiabeticaNA5 item)
    {
		// The key, every form column and USER_UPDATE come from parameters. TIME_UPDATE and
		// TIME_SINC are filled by GETDATE() inside the statement, so both take the database
		// server's clock at the moment of the insert, not the client's.
		var cmd = new System.Data.SqlClient.SqlCommand(@"insert into [SchedaDiabeticaNA5] ([RevAnno], [Codice], [Problema], [Eta], [Peso], [Altezza], [BMI], [DataBMI], [MMG], [Distretto], [AltroCentro], [PressioneMin], [PressioneMax], [DataPressione], [Glicemia], [DataGlicemia], [DosaggioHB], [DataHB], [Terapia], [Note], [TerapiaAnamnestica], [DomicilioGlicemia], [Reflettometro], [Pungidito], [PT], [NumSiringheInsulina], [CCSiringheInsulina], [AgoSiringheInsulina], [NumLancPungidito], [TipoLancPungidito], [NumStrisceGlicemia], [TipoStrisceGlicemia], [NumStrisceGlicosuria], [TipoStrisceGlicosuria], [NumStrisceChetonuria], [TipoStrisceChetonuria], [NumStrisceGlicoChetonuria], [TipoStrisceGlicoChetonuria], [NumAghiPenna], [MmAghiPenna], [GAghiPenna], [NumAppPungidito], [AttribuzioneAnamnestica], [DataCompilazione], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@RevAnno, @Codice, @Problema, @Eta, @Peso, @Altezza, @BMI, @DataBMI, @MMG, @Distretto, @AltroCentro, @PressioneMin, @PressioneMax, @DataPressione, @Glicemia, @DataGlicemia, @DosaggioHB, @DataHB, @Terapia, @Note, @TerapiaAnamnestica, @DomicilioGlicemia, @Reflettometro, @Pungidito, @PT, @NumSiringheInsulina, @CCSiringheInsulina, @AgoSiringheInsulina, @NumLancPungidito, @TipoLancPungidito, @NumStrisceGlicemia, @TipoStrisceGlicemia, @NumStrisceGlicosuria, @TipoStrisceGlicosuria, @NumStrisceChetonuria, @TipoStrisceChetonuria, @NumStrisceGlicoChetonuria, @TipoStrisceGlicoChetonuria, @NumAghiPenna, @MmAghiPenna, @GAghiPenna, @NumAppPungidito, @AttribuzioneAnamnestica, @DataCompilazione, GETDATE(), @USER_UPDATE, GETDATE())");
		
		// SqlClient binds parameters by name, so the order of these Add calls need not follow the
		// column order in the SQL text. Each name must still match a placeholder in the statement.
		cmd.Parameters.Add("RevAnno",SqlDbType.VarChar, 6); 
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16); 
		cmd.Parameters.Add("Problema",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("Eta",SqlDbType.Int, 4); 
		cmd.Parameters.Add("Peso",SqlDbType.Float, 8); 
		cmd.Parameters.Add("Altezza",SqlDbType.Float, 8); 
		// BMI is stored as the item carries it. Nothing in this class derives it from Peso and
		// Altezza.
		cmd.Parameters.Add("BMI",SqlDbType.Float, 8); 
		// DataBMI, DataPressione, DataGlicemia, DataHB, PT and DataCompilazione are the six
		// DateTime parameters. drToDataField reads each of them back with Convert.ToDateTime.
		cmd.Parameters.Add("DataBMI",SqlDbType.DateTime, 16); 
		// MMG, Terapia, TerapiaAnamnestica, DomicilioGlicemia and AttribuzioneAnamnestica are sent
		// as sql_variant. drToDataField reads these five columns back with Convert.ToByte.
		cmd.Parameters.Add("MMG",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("Distretto",SqlDbType.VarChar, 25); 
		cmd.Parameters.Add("AltroCentro",SqlDbType.VarChar, 255); 
		// PressioneMin and PressioneMax are independent Int columns. No check here relates one
		// value to the other.
		cmd.Parameters.Add("PressioneMin",SqlDbType.Int, 4); 
		cmd.Parameters.Add("PressioneMax",SqlDbType.Int, 4); 
		cmd.Parameters.Add("DataPressione",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("Glicemia",SqlDbType.Float, 8); 
		cmd.Parameters.Add("DataGlicemia",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("DosaggioHB",SqlDbType.Float, 8); 
		cmd.Parameters.Add("DataHB",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("Terapia",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("Note",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("TerapiaAnamnestica",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("DomicilioGlicemia",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("Reflettometro",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("Pungidito",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("PT",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("NumSiringheInsulina",SqlDbType.Int, 4); 
		cmd.Parameters.Add("CCSiringheInsulina",SqlDbType.Int, 4); 
		cmd.Parameters.Add("AgoSiringheInsulina",SqlDbType.Int, 4); 
		cmd.Parameters.Add("NumLancPungidito",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoLancPungidito",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceGlicemia",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceGlicemia",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceGlicosuria",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceGlicosuria",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceChetonuria",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceChetonuria",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceGlicoChetonuria",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceGlicoChetonuria",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumAghiPenna",SqlDbType.Int, 4); 
		cmd.Parameters.Add("MmAghiPenna",SqlDbType.Int, 4); 
		cmd.Parameters.Add("GAghiPenna",SqlDbType.Int, 4); 
		cmd.Parameters.Add("NumAppPungidito",SqlDbType.Int, 4); 
		cmd.Parameters.Add("AttribuzioneAnamnestica",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("DataCompilazione",SqlDbType.DateTime, 16); 
		// USER_UPDATE is declared with 6 characters, the same size as RevAnno.
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6); 

		// Every field value passes through database.CheckNull with the same second argument. How
		// unset fields reach the table is therefore decided inside that helper, not in this
		// method.
		cmd.Parameters["RevAnno"].Value = database.CheckNull(item.revanno, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Problema"].Value = database.CheckNull(item.problema, "-1232356");
		cmd.Parameters["Eta"].Value = database.CheckNull(item.eta, "-1232356");
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
		cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
		cmd.Parameters["DataBMI"].Value = database.CheckNull(item.databmi, "-1232356");
		cmd.Parameters["MMG"].Value = database.CheckNull(item.mmg, "-1232356");
		cmd.Parameters["Distretto"].Value = database.CheckNull(item.distretto, "-1232356");
		cmd.Parameters["AltroCentro"].Value = database.CheckNull(item.altrocentro, "-1232356");
		cmd.Parameters["PressioneMin"].Value = database.CheckNull(item.pressionemin, "-1232356");
		cmd.Parameters["PressioneMax"].Value = database.CheckNull(item.pressionemax, "-1232356");
		cmd.Parameters["DataPressione"].Value = database.CheckNull(item.datapressione, "-1232356");
		cmd.Parameters["Glicemia"].Value = database.CheckNull(item.glicemia, "-1232356");
		cmd.Parameters["DataGlicemia"].Value = database.CheckNull(item.dataglicemia, "-1232356");
		cmd.Parameters["DosaggioHB"].Value = database.CheckNull(item.dosaggiohb, "-1232356");
		cmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
		cmd.Parameters["Terapia"].Value = database.CheckNull(item.terapia, "-1232356");
		cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
		cmd.Parameters["TerapiaAnamnestica"].Value = database.CheckNull(item.terapiaanamnestica, "-1232356");
		cmd.Parameters["DomicilioGlicemia"].Value = database.CheckNull(item.domicilioglicemia, "-1232356");
		cmd.Parameters["Reflettometro"].Value = database.CheckNull(item.reflettometro, "-1232356");
		cmd.Parameters["Pungidito"].Value = database.CheckNull(item.pungidito, "-1232356");
		cmd.Parameters["PT"].Value = database.CheckNull(item.pt, "-1232356");
		cmd.Parameters["NumSiringheInsulina"].Value = database.CheckNull(item.numsiringheinsulina, "-1232356");
		cmd.Parameters["CCSiringheInsulina"].Value = database.CheckNull(item.ccsiringheinsulina, "-1232356");
		cmd.Parameters["AgoSiringheInsulina"].Value = database.CheckNull(item.agosiringheinsulina, "-1232356");
		cmd.Parameters["NumLancPungidito"].Value = database.CheckNull(item.numlancpungidito, "-1232356");
		cmd.Parameters["TipoLancPungidito"].Value = database.CheckNull(item.tipolancpungidito, "-1232356");
		cmd.Parameters["NumStrisceGlicemia"].Value = database.CheckNull(item.numstrisceglicemia, "-1232356");
		cmd.Parameters["TipoStrisceGlicemia"].Value = database.CheckNull(item.tipostrisceglicemia, "-1232356");
		cmd.Parameters["NumStrisceGlicosuria"].Value = database.CheckNull(item.numstrisceglicosuria, "-1232356");
		cmd.Parameters["TipoStrisceGlicosuria"].Value = database.CheckNull(item.tipostrisceglicosuria, "-1232356");
		cmd.Parameters["NumStrisceChetonuria"].Value = database.CheckNull(item.numstriscechetonuria, "-1232356");
		cmd.Parameters["TipoStrisceChetonuria"].Value = database.CheckNull(item.tipostriscechetonuria, "-1232356");
		cmd.Parameters["NumStrisceGlicoChetonuria"].Value = database.CheckNull(item.numstrisceglicochetonuria, "-1232356");
		cmd.Parameters["TipoStrisceGlicoChetonuria"].Value = database.CheckNull(item.tipostrisceglicochetonuria, "-1232356");
		cmd.Parameters["NumAghiPenna"].Value = database.CheckNull(item.numaghipenna, "-1232356");
		cmd.Parameters["MmAghiPenna"].Value = database.CheckNull(item.mmaghipenna, "-1232356");
		cmd.Parameters["GAghiPenna"].Value = database.CheckNull(item.gaghipenna, "-1232356");
		cmd.Parameters["NumAppPungidito"].Value = database.CheckNull(item.numapppungidito, "-1232356");
		cmd.Parameters["AttribuzioneAnamnestica"].Value = database.CheckNull(item.attribuzioneanamnestica, "-1232356");
		cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin rather than from the item, so the row
		// records whoever is logged in when the save runs.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

		// As in base_elimina, only whether database.Execute returns nonzero is kept.
		return (database.Execute(ref cmd) != 0);
	}
	
    /// <summary>
    /// Funzione per modificare record in database
    /// </summary>
    /// <param name="item">Oggetto contenente i campi aggiornati</param>
    /// <returns>True o False in base all'esito dell'operazione</returns>
    private bool modifica(dati_SchedaDiabeticaNA5 item)
    {
        // RevAnno and Codice appear only in the WHERE clause, so an update never changes a row's
        // key. Moving a form to another key takes a delete and a new insert. Every other column is
        // overwritten with the item's value, and TIME_UPDATE and TIME_SINC are reset to the
        // server's GETDATE().
        var cmd = new System.Data.SqlClient.SqlCommand(@"update [SchedaDiabeticaNA5] SET 
				[Problema] = @Problema, [Eta] = @Eta, [Peso] = @Peso, [Altezza] = @Altezza, [BMI] = @BMI, [DataBMI] = @DataBMI, [MMG] = @MMG, [Distretto] = @Distretto, [AltroCentro] = @AltroCentro, [PressioneMin] = @PressioneMin, [PressioneMax] = @PressioneMax, [DataPressione] = @DataPressione, [Glicemia] = @Glicemia, [DataGlicemia] = @DataGlicemia, [DosaggioHB] = @DosaggioHB, [DataHB] = @DataHB, [Terapia] = @Terapia, [Note] = @Note, [TerapiaAnamnestica] = @TerapiaAnamnestica, [DomicilioGlicemia] = @DomicilioGlicemia, [Reflettometro] = @Reflettometro, [Pungidito] = @Pungidito, [PT] = @PT, [NumSiringheInsulina] = @NumSiringheInsulina, [CCSiringheInsulina] = @CCSiringheInsulina, [AgoSiringheInsulina] = @AgoSiringheInsulina, [NumLancPungidito] = @NumLancPungidito, [TipoLancPungidito] = @TipoLancPungidito, [NumStrisceGlicemia] = @NumStrisceGlicemia, [TipoStrisceGlicemia] = @TipoStrisceGlicemia, [NumStrisceGlicosuria] = @NumStrisceGlicosuria, [TipoStrisceGlicosuria] = @TipoStrisceGlicosuria, [NumStrisceChetonuria] = @NumStrisceChetonuria, [TipoStrisceChetonuria] = @TipoStrisceChetonuria, [NumStrisceGlicoChetonuria] = @NumStrisceGlicoChetonuria, [TipoStrisceGlicoChetonuria] = @TipoStrisceGlicoChetonuria, [NumAghiPenna] = @NumAghiPenna, [MmAghiPenna] = @MmAghiPenna, [GAghiPenna] = @GAghiPenna, [NumAppPungidito] = @NumAppPungidito, [AttribuzioneAnamnestica] = @AttribuzioneAnamnestica, [DataCompilazione] = @DataCompilazione, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [RevAnno] = @RevAnno AND [Codice] = @Codice");
		
		// The parameter list matches inserisci name for name and type for type. A new table column
		// needs changes in both methods, in drToDataField and in dati_SchedaDiabeticaNA5.
		cmd.Parameters.Add("RevAnno",SqlDbType.VarChar, 6); 
		cmd.Parameters.Add("Codice",SqlDbType.VarChar, 16); 
		cmd.Parameters.Add("Problema",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("Eta",SqlDbType.Int, 4); 
		cmd.Parameters.Add("Peso",SqlDbType.Float, 8); 
		cmd.Parameters.Add("Altezza",SqlDbType.Float, 8); 
		cmd.Parameters.Add("BMI",SqlDbType.Float, 8); 
		cmd.Parameters.Add("DataBMI",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("MMG",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("Distretto",SqlDbType.VarChar, 25); 
		cmd.Parameters.Add("AltroCentro",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("PressioneMin",SqlDbType.Int, 4); 
		cmd.Parameters.Add("PressioneMax",SqlDbType.Int, 4); 
		cmd.Parameters.Add("DataPressione",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("Glicemia",SqlDbType.Float, 8); 
		cmd.Parameters.Add("DataGlicemia",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("DosaggioHB",SqlDbType.Float, 8); 
		cmd.Parameters.Add("DataHB",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("Terapia",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("Note",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("TerapiaAnamnestica",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("DomicilioGlicemia",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("Reflettometro",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("Pungidito",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("PT",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("NumSiringheInsulina",SqlDbType.Int, 4); 
		cmd.Parameters.Add("CCSiringheInsulina",SqlDbType.Int, 4); 
		cmd.Parameters.Add("AgoSiringheInsulina",SqlDbType.Int, 4); 
		cmd.Parameters.Add("NumLancPungidito",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoLancPungidito",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceGlicemia",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceGlicemia",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceGlicosuria",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceGlicosuria",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceChetonuria",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceChetonuria",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumStrisceGlicoChetonuria",SqlDbType.Int, 4); 
		cmd.Parameters.Add("TipoStrisceGlicoChetonuria",SqlDbType.VarChar, 255); 
		cmd.Parameters.Add("NumAghiPenna",SqlDbType.Int, 4); 
		cmd.Parameters.Add("MmAghiPenna",SqlDbType.Int, 4); 
		cmd.Parameters.Add("GAghiPenna",SqlDbType.Int, 4); 
		cmd.Parameters.Add("NumAppPungidito",SqlDbType.Int, 4); 
		cmd.Parameters.Add("AttribuzioneAnamnestica",SqlDbType.Variant, 1); 
		cmd.Parameters.Add("DataCompilazione",SqlDbType.DateTime, 16); 
		cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar, 6); 

		// The key values also pass through database.CheckNull. They are what the WHERE clause
		// matches, and they are never written to the row.
		cmd.Parameters["RevAnno"].Value = database.CheckNull(item.revanno, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["Problema"].Value = database.CheckNull(item.problema, "-1232356");
		cmd.Parameters["Eta"].Value = database.CheckNull(item.eta, "-1232356");
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["Altezza"].Value = database.CheckNull(item.altezza, "-1232356");
		cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
		cmd.Parameters["DataBMI"].Value = database.CheckNull(item.databmi, "-1232356");
		cmd.Parameters["MMG"].Value = database.CheckNull(item.mmg, "-1232356");
		cmd.Parameters["Distretto"].Value = database.CheckNull(item.distretto, "-1232356");
		cmd.Parameters["AltroCentro"].Value = database.CheckNull(item.altrocentro, "-1232356");
		cmd.Parameters["PressioneMin"].Value = database.CheckNull(item.pressionemin, "-1232356");
		cmd.Parameters["PressioneMax"].Value = database.CheckNull(item.pressionemax, "-1232356");
		cmd.Parameters["DataPressione"].Value = database.CheckNull(item.datapressione, "-1232356");
		cmd.Parameters["Glicemia"].Value = database.CheckNull(item.glicemia, "-1232356");
		cmd.Parameters["DataGlicemia"].Value = database.CheckNull(item.dataglicemia, "-1232356");
		cmd.Parameters["DosaggioHB"].Value = database.CheckNull(item.dosaggiohb, "-1232356");
		cmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
		cmd.Parameters["Terapia"].Value = database.CheckNull(item.terapia, "-1232356");
		cmd.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
		cmd.Parameters["TerapiaAnamnestica"].Value = database.CheckNull(item.terapiaanamnestica, "-1232356");
		cmd.Parameters["DomicilioGlicemia"].Value = database.CheckNull(item.domicilioglicemia, "-1232356");
		cmd.Parameters["Reflettometro"].Value = database.CheckNull(item.reflettometro, "-1232356");
		cmd.Parameters["Pungidito"].Value = database.CheckNull(item.pungidito, "-1232356");
		cmd.Parameters["PT"].Value = database.CheckNull(item.pt, "-1232356");
		cmd.Parameters["NumSiringheInsulina"].Value = database.CheckNull(item.numsiringheinsulina, "-1232356");
		cmd.Parameters["CCSiringheInsulina"].Value = database.CheckNull(item.ccsiringheinsulina, "-1232356");
		cmd.Parameters["AgoSiringheInsulina"].Value = database.CheckNull(item.agosiringheinsulina, "-1232356");
		cmd.Parameters["NumLancPungidito"].Value = database.CheckNull(item.numlancpungidito, "-1232356");
		cmd.Parameters["TipoLancPungidito"].Value = database.CheckNull(item.tipolancpungidito, "-1232356");
		cmd.Parameters["NumStrisceGlicemia"].Value = database.CheckNull(item.numstrisceglicemia, "-1232356");
		cmd.Parameters["TipoStrisceGlicemia"].Value = database.CheckNull(item.tipostrisceglicemia, "-1232356");
		cmd.Parameters["NumStrisceGlicosuria"].Value = database.CheckNull(item.numstrisceglicosuria, "-1232356");
		cmd.Parameters["TipoStrisceGlicosuria"].Value = database.CheckNull(item.tipostrisceglicosuria, "-1232356");
		cmd.Parameters["NumStrisceChetonuria"].Value = database.CheckNull(item.numstriscechetonuria, "-1232356");
		cmd.Parameters["TipoStrisceChetonuria"].Value = database.CheckNull(item.tipostriscechetonuria, "-1232356");
		cmd.Parameters["NumStrisceGlicoChetonuria"].Value = database.CheckNull(item.numstrisceglicochetonuria, "-1232356");
		cmd.Parameters["TipoStrisceGlicoChetonuria"].Value = database.CheckNull(item.tipostrisceglicochetonuria, "-1232356");
		cmd.Parameters["NumAghiPenna"].Value = database.CheckNull(item.numaghipenna, "-1232356");
		cmd.Parameters["MmAghiPenna"].Value = database.CheckNull(item.mmaghipenna, "-1232356");
		cmd.Parameters["GAghiPenna"].Value = database.CheckNull(item.gaghipenna, "-1232356");
		cmd.Parameters["NumAppPungidito"].Value = database.CheckNull(item.numapppungidito, "-1232356");
		cmd.Parameters["AttribuzioneAnamnestica"].Value = database.CheckNull(item.attribuzioneanamnestica, "-1232356");
		cmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
		// The last editor is the current login again, replacing the user stored by the insert or
		// an earlier update.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

		// base_Salva calls this only after base_getItem has found the key, so through that path
		// the update targets an existing row.
		return (database.Execute(ref cmd) != 0);
    }
    
    /// <summary>
    /// Carica dati da DataRow a variabili
    /// </summary>
    /// <param name="dr">Record in oggetto di tipo DataRow</param>
    private dati_SchedaDiabeticaNA5 drToDataField(DataRow dr)
    {
        // A new object is created for each row. A field whose column is NULL is not assigned and
        // keeps whatever value the new object starts with.
        dati_SchedaDiabeticaNA5 x = new dati_SchedaDiabeticaNA5();

		// Text columns are read with ToString and no DBNull check. DBNull.Value.ToString() returns
		// an empty string, so NULL text arrives as "" and never as null.
		x.revanno = dr["RevAnno"].ToString();
		x.codice = dr["Codice"].ToString();
		x.problema = dr["Problema"].ToString();
		// Numeric and date columns are assigned only when not DBNull, because Convert.ToInt32 and
		// the other Convert methods throw InvalidCastException on DBNull.
		if( dr["Eta"] != DBNull.Value ){
			x.eta = Convert.ToInt32(dr["Eta"]);
		}
		if( dr["Peso"] != DBNull.Value ){
			x.peso = Convert.ToDouble(dr["Peso"]);
		}
		if( dr["Altezza"] != DBNull.Value ){
			x.altezza = Convert.ToDouble(dr["Altezza"]);
		}
		if( dr["BMI"] != DBNull.Value ){
			x.bmi = Convert.ToDouble(dr["BMI"]);
		}
		if( dr["DataBMI"] != DBNull.Value ){
			x.databmi = Convert.ToDateTime(dr["DataBMI"]);
		}
		if( dr["MMG"] != DBNull.Value ){
			// Convert.ToByte accepts values from 0 to 255. A stored value such as 300 throws
			// OverflowException, and the whole row then fails to load, along with any list that
			// contains it.
			x.mmg = Convert.ToByte(dr["MMG"]);
		}
		x.distretto = dr["Distretto"].ToString();
		x.altrocentro = dr["AltroCentro"].ToString();
		if( dr["PressioneMin"] != DBNull.Value ){
			x.pressionemin = Convert.ToInt32(dr["PressioneMin"]);
		}
		if( dr["PressioneMax"] != DBNull.Value ){
			x.pressionemax = Convert.ToInt32(dr["PressioneMax"]);
		}
		if( dr["DataPressione"] != DBNull.Value ){
			x.datapressione = Convert.ToDateTime(dr["DataPressione"]);
		}
		if( dr["Glicemia"] != DBNull.Value ){
			// Glicemia and its date DataGlicemia are read independently, so either can be present
			// while the other stays unset.
			x.glicemia = Convert.ToDouble(dr["Glicemia"]);
		}
		if( dr["DataGlicemia"] != DBNull.Value ){
			x.dataglicemia = Convert.ToDateTime(dr["DataGlicemia"]);
		}
		if( dr["DosaggioHB"] != DBNull.Value ){
			x.dosaggiohb = Convert.ToDouble(dr["DosaggioHB"]);
		}
		if( dr["DataHB"] != DBNull.Value ){
			x.datahb = Convert.ToDateTime(dr["DataHB"]);
		}
		if( dr["Terapia"] != DBNull.Value ){
			x.terapia = Convert.ToByte(dr["Terapia"]);
		}
		// Note is plain text like Problema, so a NULL note also becomes "".
		x.note = dr["Note"].ToString();
		if( dr["TerapiaAnamnestica"] != DBNull.Value ){
			x.terapiaanamnestica = Convert.ToByte(dr["TerapiaAnamnestica"]);
		}
		if( dr["DomicilioGlicemia"] != DBNull.Value ){
			x.domicilioglicemia = Convert.ToByte(dr["DomicilioGlicemia"]);
		}
		x.reflettometro = dr["Reflettometro"].ToString();
		x.pungidito = dr["Pungidito"].ToString();
		// PT is read as a date, matching the DateTime parameter used when it is written.
		if( dr["PT"] != DBNull.Value ){
			x.pt = Convert.ToDateTime(dr["PT"]);
		}
		if( dr["NumSiringheInsulina"] != DBNull.Value ){
			x.numsiringheinsulina = Convert.ToInt32(dr["NumSiringheInsulina"]);
		}
		if( dr["CCSiringheInsulina"] != DBNull.Value ){
			x.ccsiringheinsulina = Convert.ToInt32(dr["CCSiringheInsulina"]);
		}
		if( dr["AgoSiringheInsulina"] != DBNull.Value ){
			x.agosiringheinsulina = Convert.ToInt32(dr["AgoSiringheInsulina"]);
		}
		if( dr["NumLancPungidito"] != DBNull.Value ){
			x.numlancpungidito = Convert.ToInt32(dr["NumLancPungidito"]);
		}
		// Each count column is followed by a text column describing the kind. The count is checked
		// for DBNull, while the text is read with ToString.
		x.tipolancpungidito = dr["TipoLancPungidito"].ToString();
		if( dr["NumStrisceGlicemia"] != DBNull.Value ){
			x.numstrisceglicemia = Convert.ToInt32(dr["NumStrisceGlicemia"]);
		}
		x.tipostrisceglicemia = dr["TipoStrisceGlicemia"].ToString();
		if( dr["NumStrisceGlicosuria"] != DBNull.Value ){
			x.numstrisceglicosuria = Convert.ToInt32(dr["NumStrisceGlicosuria"]);
		}
		x.tipostrisceglicosuria = dr["TipoStrisceGlicosuria"].ToString();
		if( dr["NumStrisceChetonuria"] != DBNull.Value ){
			x.numstriscechetonuria = Convert.ToInt32(dr["NumStrisceChetonuria"]);
		}
		x.tipostriscechetonuria = dr["TipoStrisceChetonuria"].ToString();
		if( dr["NumStrisceGlicoChetonuria"] != DBNull.Value ){
			x.numstrisceglicochetonuria = Convert.ToInt32(dr["NumStrisceGlicoChetonuria"]);
		}
		x.tipostrisceglicochetonuria = dr["TipoStrisceGlicoChetonuria"].ToString();
		if( dr["NumAghiPenna"] != DBNull.Value ){
			x.numaghipenna = Convert.ToInt32(dr["NumAghiPenna"]);
		}
		if( dr["MmAghiPenna"] != DBNull.Value ){
			x.mmaghipenna = Convert.ToInt32(dr["MmAghiPenna"]);
		}
		if( dr["GAghiPenna"] != DBNull.Value ){
			x.gaghipenna = Convert.ToInt32(dr["GAghiPenna"]);
		}
		if( dr["NumAppPungidito"] != DBNull.Value ){
			x.numapppungidito = Convert.ToInt32(dr["NumAppPungidito"]);
		}
		if( dr["AttribuzioneAnamnestica"] != DBNull.Value ){
			x.attribuzioneanamnestica = Convert.ToByte(dr["AttribuzioneAnamnestica"]);
		}
		if( dr["DataCompilazione"] != DBNull.Value ){
			// DataCompilazione is the last column read. Columns not listed in this method are
			// ignored even though select * returns them.
			x.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]);
		}

        return x;
    }

    /// <summary>
    /// Funzione per effettuare salvataggio su database
    /// </summary>
    /// <param name="item">Oggetto che contiene i dati da salvare</param>
    /// <returns>True o False in base all'esito dell'operazione</returns>
    protected bool base_Salva(dati_SchedaDiabeticaNA5 item)
    {
        // insert records which writer to call, and result carries that writer's outcome back to
        // the caller.
        bool insert;
        bool result;

        //controllo la validita' 

        if (!item.IsValid())
        {
            // An item that fails IsValid is rejected before any database access. It returns the
            // same false as a failed write, so the caller cannot tell the two cases apart from the
            // result.
            return false;
        }

        //verifico se devo inserire o modificare
        if (base_getItem( item.revanno , item.codice ) == null)
        {
            // A null from base_getItem means no row has this RevAnno and Codice yet, so the item
            // is inserted. This lookup is a separate query that runs before the write.
            insert = true;
        }
        else
        {
            // A row with the same key pair already exists, so the item overwrites it field by
            // field.
            insert = false;
        }

        if (insert)
        {
            // inserisci and modifica are private and only called from here, so every write in this
            // class passes the IsValid check first.
            result = inserisci(item);
        }
        else
        {
            // Because the key is never part of the SET list, an item reaches modifica only to
            // change the form fields of a row it already matches.
            result = modifica(item);
        }

        // true means the chosen writer got a nonzero result from database.Execute. false covers an
        // invalid item or a zero result.
        return result;
    }
}
