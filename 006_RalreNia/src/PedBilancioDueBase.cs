/*
 * Reads and writes rows of the PedBilancioDue table through parameterised SqlCommand objects
 * passed to the shared database helper. Rows are keyed by a Guid UID. base_getItem and
 * base_getList turn result rows into dati_PedBilancioDue objects through drToDataField, and
 * base_elimina deletes by UID. base_Salva is the only write path open to subclasses: it runs the
 * item's IsValid check, looks the UID up with base_getItem, and calls inserisci when no row comes
 * back and modifica otherwise. Both writes stamp TIME_UPDATE and TIME_SINC with the server's
 * GETDATE() and take USER_UPDATE from Global.CodiceMedicoLogin, not from the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

public abstract class PedBilancioDueBase
{

	/// <summary>
	/// Deletes the row whose UID matches and reports true when database.Execute returns a nonzero
	/// result. A UID with no matching row gives false, not an error.
	/// </summary>
	protected bool base_elimina(Guid uid) {
		var cmd = new SqlCommand(@"delete from [PedBilancioDue] 
				WHERE [UID] = @UID");
		
		// parametri
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;

		// esecuzione
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Questa funzione restituisce la dr di ritorno della query
	/// </summary>
	protected dati_PedBilancioDue base_getItem(Guid uid) {
    // Stays null unless a row comes back, so null here is the signal base_Salva uses to choose an
    // insert over an update.
    dati_PedBilancioDue item = null;
    var cmd = new SqlCommand(@"select * from [PedBilancioDue] 
				WHERE [UID] = @UID");
		
		// parametri
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters["UID"].Value = uid;

		// esecuzione
		var dt = database.getDataTableFromCmd(ref cmd);

		// Only the first row is mapped. UID is the key used by every write here, so more than one
		// row is not expected.
		if (dt.Rows.Count > 0) {
			item = drToDataField(dt.Rows[0]);
		}

		return item;
	}

    /// <summary>
    /// Questa funzione restituisce la dr di ritorno della query
    /// </summary>
    protected List<dati_PedBilancioDue> base_getList(string codice) {
		// Starts empty and is returned empty, never null, when the query finds no rows.
		var itemList = new List<dati_PedBilancioDue>();
		var cmd = new SqlCommand(@"select * from [PedBilancioDue] 
				WHERE 1=1 ");

        // The "WHERE 1=1" base lets this optional filter be appended with a plain " AND ...".
        // Null, "" and "-1" all mean no filter. For example, base_getList("-1") returns every row
        // in the table, while base_getList("A12") returns only rows whose Codice is exactly "A12".
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") {
            // This is an exact match, so "12" does not find "A123".
            cmd.CommandText += " AND [PedBilancioDue].Codice = @codice";
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice;
        }

        // esecuzione
        var dt = database.getDataTableFromCmd(ref cmd);
		// Each row goes through the same drToDataField mapping as base_getItem, so list items and
		// single items carry the same defaults for NULL columns.
		foreach(System.Data.DataRow dr in dt.Rows) {
			itemList.Add(drToDataField(dr));
		}

		return itemList;
	}

	/// <summary>
	///  Questa funzione restituisce TRUE se l'operazione e' riuscita
	/// </summary>
	private bool inserisci(dati_PedBilancioDue item) {
		// Lists 37 columns, while only 34 parameters are added below. TIME_UPDATE and TIME_SINC
		// come from the server clock through GETDATE(), and USER_UPDATE is filled from the login
		// rather than from the item, so callers cannot set these three.
		var cmd = new SqlCommand(@"insert into [PedBilancioDue] ([UID], [Codice], [DataComp], [ConSpe], [ConSpeNota], [Alimentazione], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [EsamOb], [ElemRil], [Abduzione], [Ecografia], [EcografiaTipo], [SvilPsicMot], [SvilPsicMotNota], [ReazioneRum], [Suoni], [Luci], [AutoTrasp], [PromAllSeno], [Vaccinazioni], [Conclusione], [ProblemiRilInt], [Ricoveri], [RicoveriNota], [PrSoccorso], [PrSoccorsoNota], [TIME_UPDATE], [USER_UPDATE], [AllattamentoRic], [DormeSupino], [FumoCasa], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @ConSpe, @ConSpeNota, @Alimentazione, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @EsamOb, @ElemRil, @Abduzione, @Ecografia, @EcografiaTipo, @SvilPsicMot, @SvilPsicMotNota, @ReazioneRum, @Suoni, @Luci, @AutoTrasp, @PromAllSeno, @Vaccinazioni, @Conclusione, @ProblemiRilInt, @Ricoveri, @RicoveriNota, @PrSoccorso, @PrSoccorsoNota, GETDATE(), @USER_UPDATE, @AllattamentoRic, @DormeSupino, @FumoCasa, GETDATE())");

		// parametri
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("ConSpe", SqlDbType.Int, 4);
		cmd.Parameters.Add("ConSpeNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Alimentazione", SqlDbType.Int, 4);
		cmd.Parameters.Add("Peso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CircCranica", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
		cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Abduzione", SqlDbType.Int, 4);
		cmd.Parameters.Add("Ecografia", SqlDbType.Int, 4);
		cmd.Parameters.Add("EcografiaTipo", SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("ReazioneRum", SqlDbType.Int, 4);
		cmd.Parameters.Add("Suoni", SqlDbType.Int, 4);
		cmd.Parameters.Add("Luci", SqlDbType.Int, 4);
		cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAllSeno", SqlDbType.Int, 4);
		cmd.Parameters.Add("Vaccinazioni", SqlDbType.Int, 4);
		cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
		cmd.Parameters.Add("ProblemiRilInt", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("PrSoccorso", SqlDbType.Int, 4);
		cmd.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255);
		// USER_UPDATE is declared as VarChar of size 6, so the login code in
		// Global.CodiceMedicoLogin is sent under that size.
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("AllattamentoRic", SqlDbType.Int, 4);
		cmd.Parameters.Add("DormeSupino", SqlDbType.Int, 4);
		cmd.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
		// Every item value, whether Guid, text, date or int, passes through database.CheckNull
		// with the same second argument before it becomes a parameter value.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["ConSpe"].Value = database.CheckNull(item.conspe, "-1232356");
		cmd.Parameters["ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356");
		cmd.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356");
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
		cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters["Abduzione"].Value = database.CheckNull(item.abduzione, "-1232356");
		cmd.Parameters["Ecografia"].Value = database.CheckNull(item.ecografia, "-1232356");
		cmd.Parameters["EcografiaTipo"].Value = database.CheckNull(item.ecografiatipo, "-1232356");
		cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
		cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters["ReazioneRum"].Value = database.CheckNull(item.reazionerum, "-1232356");
		cmd.Parameters["Suoni"].Value = database.CheckNull(item.suoni, "-1232356");
		cmd.Parameters["Luci"].Value = database.CheckNull(item.luci, "-1232356");
		cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
		cmd.Parameters["PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356");
		cmd.Parameters["Vaccinazioni"].Value = database.CheckNull(item.vaccinazioni, "-1232356");
		cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
		cmd.Parameters["ProblemiRilInt"].Value = database.CheckNull(item.problemirilint, "-1232356");
		cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
		cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		cmd.Parameters["PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356");
		cmd.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
		// Taken from the current login, not from the item, so the row records who saved it
		// whatever the item holds.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["AllattamentoRic"].Value = database.CheckNull(item.allattamentoric, "-1232356");
		cmd.Parameters["DormeSupino"].Value = database.CheckNull(item.dormesupino, "-1232356");
		cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
		// esecuzione
		return database.Execute(ref cmd) != 0;
	}

	/// <summary>
	/// Questa funzione restituisce TRUE se l'operazione e' riuscita
	/// </summary>
	private bool modifica(dati_PedBilancioDue item) {

		// UID is only in the WHERE clause and is never changed. Codice and every other data column
		// are overwritten with the item's values, so a caller that passes a partly filled item
		// replaces the stored values with whatever the item holds. TIME_UPDATE and TIME_SINC are
		// refreshed from GETDATE() on every save.
		var cmd = new SqlCommand(@"update [PedBilancioDue] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [ConSpe] = @ConSpe, [ConSpeNota] = @ConSpeNota, [Alimentazione] = @Alimentazione, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [EsamOb] = @EsamOb, [ElemRil] = @ElemRil, [Abduzione] = @Abduzione, [Ecografia] = @Ecografia, [EcografiaTipo] = @EcografiaTipo, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [ReazioneRum] = @ReazioneRum, [Suoni] = @Suoni, [Luci] = @Luci, [AutoTrasp] = @AutoTrasp, [PromAllSeno] = @PromAllSeno, [Vaccinazioni] = @Vaccinazioni, [Conclusione] = @Conclusione, [ProblemiRilInt] = @ProblemiRilInt, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, [PrSoccorso] = @PrSoccorso, [PrSoccorsoNota] = @PrSoccorsoNota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [AllattamentoRic] = @AllattamentoRic, [DormeSupino] = @DormeSupino, [FumoCasa] = @FumoCasa, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

		// parametri
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("ConSpe", SqlDbType.Int, 4);
		cmd.Parameters.Add("ConSpeNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Alimentazione", SqlDbType.Int, 4);
		cmd.Parameters.Add("Peso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CircCranica", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
		cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Abduzione", SqlDbType.Int, 4);
		cmd.Parameters.Add("Ecografia", SqlDbType.Int, 4);
		cmd.Parameters.Add("EcografiaTipo", SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("ReazioneRum", SqlDbType.Int, 4);
		cmd.Parameters.Add("Suoni", SqlDbType.Int, 4);
		cmd.Parameters.Add("Luci", SqlDbType.Int, 4);
		cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAllSeno", SqlDbType.Int, 4);
		cmd.Parameters.Add("Vaccinazioni", SqlDbType.Int, 4);
		cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
		cmd.Parameters.Add("ProblemiRilInt", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("PrSoccorso", SqlDbType.Int, 4);
		cmd.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("AllattamentoRic", SqlDbType.Int, 4);
		cmd.Parameters.Add("DormeSupino", SqlDbType.Int, 4);
		cmd.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
		// Date and text values go through database.CheckNull as in inserisci. The other values go
		// in as the item holds them.
		cmd.Parameters["UID"].Value = item.uid;
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["ConSpe"].Value = item.conspe;
		cmd.Parameters["ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356");
		cmd.Parameters["Alimentazione"].Value = item.alimentazione;
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters["EsamOb"].Value = item.esamob;
		cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters["Abduzione"].Value = item.abduzione;
		cmd.Parameters["Ecografia"].Value = item.ecografia;
		cmd.Parameters["EcografiaTipo"].Value = item.ecografiatipo;
		cmd.Parameters["SvilPsicMot"].Value = item.svilpsicmot;
		cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters["ReazioneRum"].Value = item.reazionerum;
		cmd.Parameters["Suoni"].Value = item.suoni;
		cmd.Parameters["Luci"].Value = item.luci;
		cmd.Parameters["AutoTrasp"].Value = item.autotrasp;
		cmd.Parameters["PromAllSeno"].Value = item.promallseno;
		cmd.Parameters["Vaccinazioni"].Value = item.vaccinazioni;
		cmd.Parameters["Conclusione"].Value = item.conclusione;
		cmd.Parameters["ProblemiRilInt"].Value = database.CheckNull(item.problemirilint, "-1232356");
		cmd.Parameters["Ricoveri"].Value = item.ricoveri;
		cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		cmd.Parameters["PrSoccorso"].Value = item.prsoccorso;
		cmd.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
		// Overwrites the stored user with the current login on every update, as inserisci does on
		// insert.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["AllattamentoRic"].Value = item.allattamentoric;
		cmd.Parameters["DormeSupino"].Value = item.dormesupino;
		cmd.Parameters["FumoCasa"].Value = item.fumocasa;
		// esecuzione
		return database.Execute(ref cmd) != 0;
	}


	/// <summary>
	/// Questa funzione restituisce la dr di ritorno della query
	/// </summary>
	private dati_PedBilancioDue drToDataField(System.Data.DataRow dr) {
		// Fields whose column is NULL are not assigned, so they keep the value the new object
		// starts with.
		var item = new dati_PedBilancioDue();

		// The Guid is rebuilt by parsing the column's text form.
		if (dr["UID"] != DBNull.Value) {
			item.uid = Guid.Parse(dr["UID"].ToString());
		}

		// Text columns are read with ToString and no DBNull check, so a NULL text column becomes
		// an empty string rather than null.
		item.codice = dr["Codice"].ToString();

		// Date and int columns are assigned only when not DBNull, and Convert.ToDateTime or
		// Convert.ToInt32 does the conversion.
		if (dr["DataComp"] != DBNull.Value) {
			item.datacomp = Convert.ToDateTime(dr["DataComp"]);
		}
		if (dr["ConSpe"] != DBNull.Value) {
			item.conspe = Convert.ToInt32(dr["ConSpe"]);
		}
		item.conspenota = dr["ConSpeNota"].ToString();

		if (dr["Alimentazione"] != DBNull.Value) {
			item.alimentazione = Convert.ToInt32(dr["Alimentazione"]);
		}
		// Weight, length, head circumference and their percentile columns are kept as text,
		// matching the VarChar parameters used when saving.
		item.peso = dr["Peso"].ToString();
		item.percpeso = dr["PercPeso"].ToString();
		item.lunghezza = dr["Lunghezza"].ToString();
		item.perclunghezza = dr["PercLunghezza"].ToString();
		item.circcranica = dr["CircCranica"].ToString();
		item.perccirccranica = dr["PercCircCranica"].ToString();

		if (dr["EsamOb"] != DBNull.Value) {
			item.esamob = Convert.ToInt32(dr["EsamOb"]);
		}
		item.elemril = dr["ElemRil"].ToString();

		if (dr["Abduzione"] != DBNull.Value) {
			item.abduzione = Convert.ToInt32(dr["Abduzione"]);
		}
		if (dr["Ecografia"] != DBNull.Value) {
			item.ecografia = Convert.ToInt32(dr["Ecografia"]);
		}
		if (dr["EcografiaTipo"] != DBNull.Value) {
			item.ecografiatipo = Convert.ToInt32(dr["EcografiaTipo"]);
		}
		if (dr["SvilPsicMot"] != DBNull.Value) {
			item.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]);
		}
		item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();

		if (dr["ReazioneRum"] != DBNull.Value) {
			item.reazionerum = Convert.ToInt32(dr["ReazioneRum"]);
		}
		if (dr["Suoni"] != DBNull.Value) {
			item.suoni = Convert.ToInt32(dr["Suoni"]);
		}
		if (dr["Luci"] != DBNull.Value) {
			item.luci = Convert.ToInt32(dr["Luci"]);
		}
		if (dr["AutoTrasp"] != DBNull.Value) {
			item.autotrasp = Convert.ToInt32(dr["AutoTrasp"]);
		}
		if (dr["PromAllSeno"] != DBNull.Value) {
			item.promallseno = Convert.ToInt32(dr["PromAllSeno"]);
		}
		if (dr["Vaccinazioni"] != DBNull.Value) {
			item.vaccinazioni = Convert.ToInt32(dr["Vaccinazioni"]);
		}
		if (dr["Conclusione"] != DBNull.Value) {
			item.conclusione = Convert.ToInt32(dr["Conclusione"]);
		}
		item.problemirilint = dr["ProblemiRilInt"].ToString();

		if (dr["Ricoveri"] != DBNull.Value) {
			item.ricoveri = Convert.ToInt32(dr["Ricoveri"]);
		}
		item.ricoverinota = dr["RicoveriNota"].ToString();

		if (dr["PrSoccorso"] != DBNull.Value) {
			item.prsoccorso = Convert.ToInt32(dr["PrSoccorso"]);
		}
		item.prsoccorsonota = dr["PrSoccorsoNota"].ToString();

		// These three columns are in the insert and update column lists but sit at the end of the
		// mapping. Each is read with the same DBNull guard as the other int columns.
		if (dr["AllattamentoRic"] != DBNull.Value) {
			item.allattamentoric = Convert.ToInt32(dr["AllattamentoRic"]);
		}
		if (dr["DormeSupino"] != DBNull.Value) {
			item.dormesupino = Convert.ToInt32(dr["DormeSupino"]);
		}
		if (dr["FumoCasa"] != DBNull.Value) {
			item.fumocasa = Convert.ToInt32(dr["FumoCasa"]);
		}




		// TIME_UPDATE, USER_UPDATE and TIME_SINC are not read back, so these server-side stamps
		// never reach the item.
		return item;
	}

	/// <summary>
	/// Questa funzione restituisce TRUE se l'operazione e' riuscita
	/// </summary>
	protected bool base_Salva(dati_PedBilancioDue item) {

		// controlli
		if (!item.IsValid()) {
			// Nothing is written when validation fails, and the caller cannot tell this false
			// apart from a write that affected no rows.
			return false;
		}

		// Costs one extra select per save. The existence check and the later insert or update run
		// as separate commands, with nothing here tying them together.
		if (base_getItem(item.uid) == null) {
			return inserisci(item);
		} else {
			return modifica(item);
		}
	}



}
