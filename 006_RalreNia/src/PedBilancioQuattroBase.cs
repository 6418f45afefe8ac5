/*
 * Reads and writes rows of the PedBilancioQuattro table through the database helper, turning each
 * row into a dati_PedBilancioQuattro object. Every query is a parameterized SqlCommand passed by
 * ref to database.Execute or database.getDataTableFromCmd, and drToDataField maps each result row
 * to a new object. Saving goes through base_Salva, which runs item.IsValid, then looks the UID up
 * with base_getItem and calls inserisci for an unknown UID or modifica for a known one. Both write
 * paths stamp TIME_UPDATE and TIME_SINC with the server's GETDATE() and take USER_UPDATE from
 * Global.CodiceMedicoLogin rather than from the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Subclasses reach this code only through the protected base_ methods; inserisci and modifica are
/// private and are called only from base_Salva, after validation.
/// </summary>
public abstract class PedBilancioQuattroBase {
	/// <summary>
	/// Deletes the row with the given UID and returns true when database.Execute returns a non-zero
	/// value, false when it returns 0.
	/// </summary>
	protected bool base_elimina(Guid uid) {
		SqlCommand cmd = new SqlCommand(@"delete from [PedBilancioQuattro] 
				WHERE [UID] = @UID");
		// UniqueIdentifier with size 16 matches the 16 bytes of a Guid.
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters[@"UID"].Value = uid;
		return (database.Execute(ref cmd)!=0);
	}
	/// <summary>
	/// Returns the row with this UID as a new object, or null when the query yields no rows;
	/// base_Salva relies on that null to choose between insert and update.
	/// </summary>
	protected dati_PedBilancioQuattro base_getItem(Guid uid) {
		SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioQuattro] 
				WHERE [UID] = @UID");
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters[@"UID"].Value = uid;
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		dati_PedBilancioQuattro obj = null;
		
		// Only the first row is mapped; any further rows with the same UID are ignored.
		if (dt.Rows.Count >0) {
			obj = drToDataField(dt.Rows[0]);
		}
		return obj;
	}
	/// <summary>
	/// Lists records whose Codice equals the given text. Null, empty or "-1" skips the filter and
	/// returns every row in the table.
	/// </summary>
	protected List<dati_PedBilancioQuattro> base_getList(string codice) {
		SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioQuattro] 
				WHERE 1=1 ");
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1") {
			// The value is bound as a parameter and must equal Codice: "12" matches neither "0123"
			// nor "1234".
			cmd.CommandText+= " AND [PedBilancioQuattro].Codice = @codice";
			// Declared as VarChar of size 16, the same type and size the insert and update
			// commands use for Codice.
			cmd.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
			cmd.Parameters[@"codice"].Value = codice;
		}
		// The query has no ORDER BY, so rows come back in whatever order the server returns them.
		DataTable dt = database.getDataTableFromCmd(ref cmd);
		// The result is never null: an empty table gives an empty list, and each row gets its own
		// new object from drToDataField.
		List < dati_PedBilancioQuattro > ret = new List<dati_PedBilancioQuattro> ();
		foreach (DataRow dr in dt.Rows) {
			ret.Add(drToDataField(dr));
		}
		return ret;
	}
	
	/// <summary>
	/// Inserts a new row built from item and returns true when database.Execute returns a non-zero
	/// value.
	/// </summary>
	private bool inserisci(dati_PedBilancioQuattro item) {
		// The column list and the VALUES list are matched by position, so a column added to one
		// must go in the same place in the other; TIME_UPDATE and TIME_SINC take GETDATE() and
		// have no parameter.
		SqlCommand cmd = new SqlCommand(@"insert into [PedBilancioQuattro] ([UID], [Codice], [DataComp], [ConSpe], [ConSpeNota], [SvezzMesi], [Ferro], [Vitamine], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [EsamOb], [ReazioneRum], [Luci], [Strabismo], [ElemRil], [Ecografia], [EcografiaTipo], [SvilPsicMot], [SvilPsicMotNota], [AutoTrasp], [PromAllSeno], [Annegamento], [Ustioni], [VaccDate], [PromAlimSana], [Conclusione], [ProblemiRilevanti], [Ricoveri], [RicoveriNota], [PrSoccorso], [PrSoccorsoNota], [TIME_UPDATE], [USER_UPDATE], [FumoCasa], [PrevIncidenti], [FavoleAltaVoce], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @ConSpe, @ConSpeNota, @SvezzMesi, @Ferro, @Vitamine, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @EsamOb, @ReazioneRum, @Luci, @Strabismo, @ElemRil, @Ecografia, @EcografiaTipo, @SvilPsicMot, @SvilPsicMotNota, @AutoTrasp, @PromAllSeno, @Annegamento, @Ustioni, @VaccDate, @PromAlimSana, @Conclusione, @ProblemiRilevanti, @Ricoveri, @RicoveriNota, @PrSoccorso, @PrSoccorsoNota, GETDATE(), @USER_UPDATE, @FumoCasa, @PrevIncidenti, @FavoleAltaVoce, GETDATE())");
		// SqlClient binds parameters by name, so the order of these Add calls need not follow the
		// statement, but each name must match an @ placeholder in the SQL and each added parameter
		// needs a Value below.
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataComp", System.Data.SqlDbType.DateTime, 16);
		cmd.Parameters.Add("ConSpe", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ConSpeNota", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("SvezzMesi", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Ferro", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Vitamine", System.Data.SqlDbType.Int, 4);
		// Peso and the percentile and size fields are VarChar rather than numbers, so they are
		// stored as the text the item holds; for variable-length types Size sets the most
		// characters sent, 6 for Peso and 10 for Lunghezza.
		cmd.Parameters.Add("Peso", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PercPeso", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Lunghezza", System.Data.SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercLunghezza", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CircCranica", System.Data.SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercCircCranica", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("EsamOb", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ReazioneRum", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Luci", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Strabismo", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ElemRil", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ecografia", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("EcografiaTipo", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMot", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMotNota", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AutoTrasp", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAllSeno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Annegamento", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Ustioni", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("VaccDate", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAlimSana", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Conclusione", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ProblemiRilevanti", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ricoveri", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("RicoveriNota", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("PrSoccorso", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PrSoccorsoNota", System.Data.SqlDbType.VarChar, 255);
		// USER_UPDATE is never taken from item: it is filled from Global.CodiceMedicoLogin, so the
		// current login code is stamped on every insert.
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("FumoCasa", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PrevIncidenti", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("FavoleAltaVoce", System.Data.SqlDbType.Int, 4);
		// Every value taken from item passes through database.CheckNull with the same second
		// argument before it is bound.
		cmd.Parameters[@"UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters[@"Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters[@"DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters[@"ConSpe"].Value = database.CheckNull(item.conspe, "-1232356");
		cmd.Parameters[@"ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356");
		cmd.Parameters[@"SvezzMesi"].Value = database.CheckNull(item.svezzmesi, "-1232356");
		cmd.Parameters[@"Ferro"].Value = database.CheckNull(item.ferro, "-1232356");
		cmd.Parameters[@"Vitamine"].Value = database.CheckNull(item.vitamine, "-1232356");
		cmd.Parameters[@"Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters[@"PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters[@"Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters[@"PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters[@"CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters[@"PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters[@"EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
		cmd.Parameters[@"ReazioneRum"].Value = database.CheckNull(item.reazionerum, "-1232356");
		cmd.Parameters[@"Luci"].Value = database.CheckNull(item.luci, "-1232356");
		cmd.Parameters[@"Strabismo"].Value = database.CheckNull(item.strabismo, "-1232356");
		cmd.Parameters[@"ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters[@"Ecografia"].Value = database.CheckNull(item.ecografia, "-1232356");
		cmd.Parameters[@"EcografiaTipo"].Value = database.CheckNull(item.ecografiatipo, "-1232356");
		cmd.Parameters[@"SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
		cmd.Parameters[@"SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters[@"AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
		cmd.Parameters[@"PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356");
		cmd.Parameters[@"Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356");
		cmd.Parameters[@"Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
		cmd.Parameters[@"VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356");
		cmd.Parameters[@"PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
		cmd.Parameters[@"Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
		cmd.Parameters[@"ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
		cmd.Parameters[@"Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
		cmd.Parameters[@"RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		cmd.Parameters[@"PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356");
		cmd.Parameters[@"PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
		cmd.Parameters[@"USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters[@"FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
		cmd.Parameters[@"PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
		cmd.Parameters[@"FavoleAltaVoce"].Value = database.CheckNull(item.favolealtavoce, "-1232356");
		// There is no try/catch here, so any exception from database.Execute passes up through
		// base_Salva to its caller.
		return (database.Execute(ref cmd)!=0);
	}
	/// <summary>
	/// Overwrites every data column of the row whose UID equals item.uid; UID appears only in the
	/// WHERE clause, so a record's key never changes through this path.
	/// </summary>
	private bool modifica(dati_PedBilancioQuattro item) {
		// TIME_UPDATE and TIME_SINC are refreshed with GETDATE() on each update, and USER_UPDATE
		// is replaced by the current login, so the last writer's code is what the row keeps.
		SqlCommand cmd = new SqlCommand(@"update [PedBilancioQuattro] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [ConSpe] = @ConSpe, [ConSpeNota] = @ConSpeNota, [SvezzMesi] = @SvezzMesi, [Ferro] = @Ferro, [Vitamine] = @Vitamine, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [EsamOb] = @EsamOb, [ReazioneRum] = @ReazioneRum, [Luci] = @Luci, [Strabismo] = @Strabismo, [ElemRil] = @ElemRil, [Ecografia] = @Ecografia, [EcografiaTipo] = @EcografiaTipo, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [AutoTrasp] = @AutoTrasp, [PromAllSeno] = @PromAllSeno, [Annegamento] = @Annegamento, [Ustioni] = @Ustioni, [VaccDate] = @VaccDate, [PromAlimSana] = @PromAlimSana, [Conclusione] = @Conclusione, [ProblemiRilevanti] = @ProblemiRilevanti, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, [PrSoccorso] = @PrSoccorso, [PrSoccorsoNota] = @PrSoccorsoNota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [FavoleAltaVoce] = @FavoleAltaVoce, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		// The parameter set and values below mirror inserisci one for one; a field added to the
		// table needs the same change here, in inserisci and in drToDataField.
		cmd.Parameters.Add("UID", System.Data.SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataComp", System.Data.SqlDbType.DateTime, 16);
		cmd.Parameters.Add("ConSpe", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ConSpeNota", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("SvezzMesi", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Ferro", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Vitamine", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Peso", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PercPeso", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Lunghezza", System.Data.SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercLunghezza", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CircCranica", System.Data.SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercCircCranica", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("EsamOb", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ReazioneRum", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Luci", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Strabismo", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ElemRil", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ecografia", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("EcografiaTipo", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMot", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMotNota", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AutoTrasp", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAllSeno", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Annegamento", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Ustioni", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("VaccDate", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAlimSana", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("Conclusione", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("ProblemiRilevanti", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ricoveri", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("RicoveriNota", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("PrSoccorso", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PrSoccorsoNota", System.Data.SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
		cmd.Parameters.Add("FumoCasa", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("PrevIncidenti", System.Data.SqlDbType.Int, 4);
		cmd.Parameters.Add("FavoleAltaVoce", System.Data.SqlDbType.Int, 4);
		// uid is bound only for the WHERE clause; the other values are bound exactly as in
		// inserisci.
		cmd.Parameters[@"UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters[@"Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters[@"DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters[@"ConSpe"].Value = database.CheckNull(item.conspe, "-1232356");
		cmd.Parameters[@"ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356");
		cmd.Parameters[@"SvezzMesi"].Value = database.CheckNull(item.svezzmesi, "-1232356");
		cmd.Parameters[@"Ferro"].Value = database.CheckNull(item.ferro, "-1232356");
		cmd.Parameters[@"Vitamine"].Value = database.CheckNull(item.vitamine, "-1232356");
		cmd.Parameters[@"Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters[@"PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters[@"Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters[@"PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters[@"CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters[@"PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters[@"EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
		cmd.Parameters[@"ReazioneRum"].Value = database.CheckNull(item.reazionerum, "-1232356");
		cmd.Parameters[@"Luci"].Value = database.CheckNull(item.luci, "-1232356");
		cmd.Parameters[@"Strabismo"].Value = database.CheckNull(item.strabismo, "-1232356");
		cmd.Parameters[@"ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters[@"Ecografia"].Value = database.CheckNull(item.ecografia, "-1232356");
		cmd.Parameters[@"EcografiaTipo"].Value = database.CheckNull(item.ecografiatipo, "-1232356");
		cmd.Parameters[@"SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
		cmd.Parameters[@"SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters[@"AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
		cmd.Parameters[@"PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356");
		cmd.Parameters[@"Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356");
		cmd.Parameters[@"Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
		cmd.Parameters[@"VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356");
		cmd.Parameters[@"PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
		cmd.Parameters[@"Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
		cmd.Parameters[@"ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
		cmd.Parameters[@"Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
		cmd.Parameters[@"RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		cmd.Parameters[@"PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356");
		cmd.Parameters[@"PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
		cmd.Parameters[@"USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters[@"FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
		cmd.Parameters[@"PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
		cmd.Parameters[@"FavoleAltaVoce"].Value = database.CheckNull(item.favolealtavoce, "-1232356");
		// Returns false when database.Execute returns 0.
		return (database.Execute(ref cmd)!=0);
	}
	/// <summary>
	/// Maps one result row to a new object by column name, so every column read here must be
	/// present in the row, which the select * in base_getItem and base_getList supplies;
	/// TIME_UPDATE, USER_UPDATE and TIME_SINC are not read.
	/// </summary>
	private dati_PedBilancioQuattro drToDataField(DataRow dr) {
		dati_PedBilancioQuattro md = new dati_PedBilancioQuattro();
		// A NULL UID leaves uid as Guid.Empty; otherwise the value is formatted as text and parsed
		// back into a Guid.
		if (dr["UID"] != DBNull.Value) {
			md.uid = Guid.Parse(dr["UID"].ToString());
		}
		// Text columns are read with ToString and no NULL check: DBNull.ToString() gives an empty
		// string, so a NULL Codice becomes "" rather than null.
		md.codice = dr["Codice"].ToString();
		// A NULL DataComp leaves datacomp at default(DateTime), which is DateTime.MinValue.
		if (dr["DataComp"] != DBNull.Value) {
			md.datacomp = Convert.ToDateTime(dr["DataComp"]);
		}
		// Integer columns that are NULL keep the default 0; base_IsValid treats 0 as unset for all
		// of them except EcografiaTipo, so a row with NULL ConSpe loads with conspe 0 and fails
		// that check until a non-zero value is set.
		if (dr["ConSpe"] != DBNull.Value) {
			md.conspe = Convert.ToInt32(dr["ConSpe"]);
		}
		md.conspenota = dr["ConSpeNota"].ToString();
		md.svezzmesi = dr["SvezzMesi"].ToString();
		if (dr["Ferro"] != DBNull.Value) {
			md.ferro = Convert.ToInt32(dr["Ferro"]);
		}
		if (dr["Vitamine"] != DBNull.Value) {
			md.vitamine = Convert.ToInt32(dr["Vitamine"]);
		}
		// Measurements and percentiles come back as the stored text with no parsing, so a stored
		// Peso of "7,5" stays the string "7,5".
		md.peso = dr["Peso"].ToString();
		md.percpeso = dr["PercPeso"].ToString();
		md.lunghezza = dr["Lunghezza"].ToString();
		md.perclunghezza = dr["PercLunghezza"].ToString();
		md.circcranica = dr["CircCranica"].ToString();
		md.perccirccranica = dr["PercCircCranica"].ToString();
		if (dr["EsamOb"] != DBNull.Value) {
			md.esamob = Convert.ToInt32(dr["EsamOb"]);
		}
		if (dr["ReazioneRum"] != DBNull.Value) {
			md.reazionerum = Convert.ToInt32(dr["ReazioneRum"]);
		}
		if (dr["Luci"] != DBNull.Value) {
			md.luci = Convert.ToInt32(dr["Luci"]);
		}
		if (dr["Strabismo"] != DBNull.Value) {
			md.strabismo = Convert.ToInt32(dr["Strabismo"]);
		}
		md.elemril = dr["ElemRil"].ToString();
		if (dr["Ecografia"] != DBNull.Value) {
			md.ecografia = Convert.ToInt32(dr["Ecografia"]);
		}
		if (dr["EcografiaTipo"] != DBNull.Value) {
			md.ecografiatipo = Convert.ToInt32(dr["EcografiaTipo"]);
		}
		if (dr["SvilPsicMot"] != DBNull.Value) {
			md.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]);
		}
		md.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
		if (dr["AutoTrasp"] != DBNull.Value) {
			md.autotrasp = Convert.ToInt32(dr["AutoTrasp"]);
		}
		if (dr["PromAllSeno"] != DBNull.Value) {
			md.promallseno = Convert.ToInt32(dr["PromAllSeno"]);
		}
		if (dr["Annegamento"] != DBNull.Value) {
			md.annegamento = Convert.ToInt32(dr["Annegamento"]);
		}
		if (dr["Ustioni"] != DBNull.Value) {
			md.ustioni = Convert.ToInt32(dr["Ustioni"]);
		}
		if (dr["VaccDate"] != DBNull.Value) {
			md.vaccdate = Convert.ToInt32(dr["VaccDate"]);
		}
		if (dr["PromAlimSana"] != DBNull.Value) {
			md.promalimsana = Convert.ToInt32(dr["PromAlimSana"]);
		}
		if (dr["Conclusione"] != DBNull.Value) {
			md.conclusione = Convert.ToInt32(dr["Conclusione"]);
		}
		md.problemirilevanti = dr["ProblemiRilevanti"].ToString();
		if (dr["Ricoveri"] != DBNull.Value) {
			md.ricoveri = Convert.ToInt32(dr["Ricoveri"]);
		}
		md.ricoverinota = dr["RicoveriNota"].ToString();
		if (dr["PrSoccorso"] != DBNull.Value) {
			md.prsoccorso = Convert.ToInt32(dr["PrSoccorso"]);
		}
		md.prsoccorsonota = dr["PrSoccorsoNota"].ToString();
		// FumoCasa, PrevIncidenti and FavoleAltaVoce follow the same NULL-to-0 rule as the other
		// integer columns.
		if (dr["FumoCasa"] != DBNull.Value) {
			md.fumocasa = Convert.ToInt32(dr["FumoCasa"]);
		}
		if (dr["PrevIncidenti"] != DBNull.Value) {
			md.previncidenti = Convert.ToInt32(dr["PrevIncidenti"]);
		}
		if (dr["FavoleAltaVoce"] != DBNull.Value) {
			md.favolealtavoce = Convert.ToInt32(dr["FavoleAltaVoce"]);
		}
		return md;
	}
	/// <summary>
	/// Saves item as an insert or an update and returns false without touching the database when
	/// item.IsValid() is false; otherwise it returns the result of inserisci or modifica.
	/// </summary>
	protected bool base_Salva(dati_PedBilancioQuattro item) {
		// item must not be null, since IsValid is called on it directly.
		if (!item.IsValid()) {
			return false;
		}
		// An existing row is found by reading it back by UID: null means insert and any row means
		// update, so the caller never picks the operation; this costs one extra query per save.
		if (base_getItem(item.uid) == null) {
			return inserisci(item);
		} else {
			return modifica(item);
		}
	}
}
