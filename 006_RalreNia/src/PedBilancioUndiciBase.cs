/*
 * Reads and writes rows of the [PedBilancioUndici] table through SqlCommand objects that a shared
 * database helper runs, and maps each row to a dati_PedBilancioUndici object. The protected base_
 * methods are the entry points for subclasses: look up by UID, list by Codice, delete by UID, and
 * save. base_Salva validates the item, then asks base_getItem whether its UID already exists, and
 * routes to the private inserisci or modifica. Both of those stamp the row with server time and
 * with Global.CodiceMedicoLogin. drToDataField is the single row-to-object mapping for both read
 * paths, so a new column must be added to the insert text, the update text, both parameter blocks
 * and that mapper together.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Classe che gestisce i dati nella tabella [PedBilancioUndici]
/// </summary>
public abstract class PedBilancioUndiciBase
{

/// <summary>
/// Deletes the row whose UID matches and turns the result of database.Execute into a bool: 0 gives
/// false and any other value gives true. The WHERE clause compares UID only, so no other column
/// limits or widens what is removed.
/// </summary>
protected bool base_elimina(Guid uid)
{
	SqlCommand cmd = new SqlCommand(@"delete from [PedBilancioUndici] 
				WHERE [UID] = @UID");
	// The Guid travels as a UniqueIdentifier parameter and is never spliced into the SQL text; the
	// same pattern is used by every query in this class.
	cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
	cmd.Parameters["UID"].Value = uid;

	int i = database.Execute(ref cmd);
	if(i == 0)
		return false;
	else
		return true;
}

/// <summary>
/// Fetches one row by UID and maps it with drToDataField, returning null when the query yields no
/// rows. base_Salva relies on that null to decide on an insert. If several rows carried the same
/// UID, only the first row returned would be mapped.
/// </summary>
protected dati_PedBilancioUndici base_getItem(Guid uid)
{
	SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioUndici] 
				WHERE [UID] = @UID");
	cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
	cmd.Parameters["UID"].Value = uid;

	DataTable dt = new DataTable();
	dt = database.getDataTableFromCmd(ref cmd);
	dati_PedBilancioUndici item = null;
	// The row count is checked first because reading Rows[0] on an empty DataTable throws instead
	// of returning null.
	if(dt.Rows.Count > 0) {
		DataRow dr = dt.Rows[0];
		item = drToDataField(dr);
	}
	return item;
}

/// <summary>
/// Lists the rows whose Codice equals the given text, or all rows when no usable text is given.
/// The result is never null, and it is empty when nothing matches.
/// </summary>
protected List<dati_PedBilancioUndici> base_getList(string codice)
{
	SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioUndici] 
				WHERE 1=1 ");
	// The filter is skipped for null, for an empty string and for the exact text "-1". For
	// example, base_getList("-1") runs "select * ... WHERE 1=1" and lists the whole table. The
	// "WHERE 1=1" base lets this optional clause be appended with a plain AND.
	if((codice != null) && (codice.ToString() != "") && (codice.ToString() != "-1")) {
		// This is an exact match: a codice of "12" does not return rows whose Codice is "A123" or
		// "912". The value stays a parameter.
		cmd.CommandText += " AND [PedBilancioUndici].Codice = @codice";
		// Declared as VarChar of size 16, the same as the Codice parameter in inserisci and
		// modifica. A longer input string is cut to its first 16 characters when sent, so the
		// comparison uses those 16 characters only.
		cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
		cmd.Parameters["codice"].Value = codice;
	}

	DataTable dt = new DataTable();
	dt = database.getDataTableFromCmd(ref cmd);
	List<dati_PedBilancioUndici> lista = new List <dati_PedBilancioUndici>();
	// Rows are added in whatever order the server returns them, because the query has no ORDER BY.
	foreach(DataRow dr in dt.Rows) {
		lista.Add(drToDataField(dr));
	}
	return lista;
}

private bool inserisci(dati_PedBilancioUndici item)
{
	// TIME_UPDATE and TIME_SINC take the database server's GETDATE() instead of a client value, so
	// the stored times follow the server clock. USER_UPDATE is bound like the other columns, but
	// its value is set apart from item below.
	SqlCommand cmd = new SqlCommand(@"insert into [PedBilancioUndici] ([UID], [Codice], [DataComp], [Comune], [AlimSpec], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [Pressione], [FreCard], [Testicoli], [Soffi], [Telarca], [Pubarca], [EsamOb], [ElemRil], [Scoliosi], [Arti], [Carie], [Alvo], [Td], [Epb], [SvilPsicMot], [SvilPsicMotNota], [DiffScol], [DiffScolNota], [Fisica], [AutoTrasp], [Gin], [Casco], [Anneg], [Elett], [PromAlimSana], [Alcool], [TV], [Giochi], [Adescamento], [IgieneOrale], [Ses], [Conclusione], [Ricoveri], [RicoveriNota], [TIME_UPDATE], [USER_UPDATE], [FumoCasa], [PrevIncidenti], [Sostegno], [Vaccini], [Occlusioni], [Varicocele], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @Comune, @AlimSpec, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @Pressione, @FreCard, @Testicoli, @Soffi, @Telarca, @Pubarca, @EsamOb, @ElemRil, @Scoliosi, @Arti, @Carie, @Alvo, @Td, @Epb, @SvilPsicMot, @SvilPsicMotNota, @DiffScol, @DiffScolNota, @Fisica, @AutoTrasp, @Gin, @Casco, @Anneg, @Elett, @PromAlimSana, @Alcool, @TV, @Giochi, @Adescamento, @IgieneOrale, @Ses, @Conclusione, @Ricoveri, @RicoveriNota, GETDATE(), @USER_UPDATE, @FumoCasa, @PrevIncidenti, @Sostegno, @Vaccini, @Occlusioni, @Varicocele, GETDATE())");
	// The declared sizes bound the strings sent. Peso, PercPeso and PercLunghezza allow 6
	// characters, Lunghezza 10, Pressione, FreCard and Testicoli 20, and Comune, AlimSpec and the
	// note columns 255. The Int parameters carry the integer columns that drToDataField reads back
	// with Convert.ToInt32.
	cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Comune", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Peso", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("FreCard", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Testicoli", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Soffi", SqlDbType.Int, 4);
			cmd.Parameters.Add("Telarca", SqlDbType.Int, 4);
			cmd.Parameters.Add("Pubarca", SqlDbType.Int, 4);
			cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
			cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Scoliosi", SqlDbType.Int, 4);
			cmd.Parameters.Add("Arti", SqlDbType.Int, 4);
			cmd.Parameters.Add("Carie", SqlDbType.Int, 4);
			cmd.Parameters.Add("Alvo", SqlDbType.Int, 4);
			cmd.Parameters.Add("Td", SqlDbType.Int, 4);
			cmd.Parameters.Add("Epb", SqlDbType.Int, 4);
			cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
			cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("DiffScol", SqlDbType.Int, 4);
			cmd.Parameters.Add("DiffScolNota", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Fisica", SqlDbType.Int, 4);
			cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
			cmd.Parameters.Add("Gin", SqlDbType.Int, 4);
			cmd.Parameters.Add("Casco", SqlDbType.Int, 4);
			cmd.Parameters.Add("Anneg", SqlDbType.Int, 4);
			cmd.Parameters.Add("Elett", SqlDbType.Int, 4);
			cmd.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
			cmd.Parameters.Add("Alcool", SqlDbType.Int, 4);
			cmd.Parameters.Add("TV", SqlDbType.Int, 4);
			cmd.Parameters.Add("Giochi", SqlDbType.Int, 4);
			cmd.Parameters.Add("Adescamento", SqlDbType.Int, 4);
			cmd.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
			cmd.Parameters.Add("Ses", SqlDbType.Int, 4);
			cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
			cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
			cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
	cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
			cmd.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
			cmd.Parameters.Add("Sostegno", SqlDbType.Int, 4);
			cmd.Parameters.Add("Vaccini", SqlDbType.Int, 4);
			cmd.Parameters.Add("Occlusioni", SqlDbType.Int, 4);
			cmd.Parameters.Add("Varicocele", SqlDbType.Int, 4);
	// Every value taken from item goes through database.CheckNull with one shared second argument.
	// Changing how these values are converted means changing that helper, or else changing every
	// call here and the matching calls in modifica.
	cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
			cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp,"-1232356");
			cmd.Parameters["Comune"].Value = database.CheckNull(item.comune,"-1232356");
			cmd.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec,"-1232356");
			cmd.Parameters["Peso"].Value = database.CheckNull(item.peso,"-1232356");
			cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso,"-1232356");
			cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza,"-1232356");
			cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza,"-1232356");
			cmd.Parameters["Pressione"].Value = database.CheckNull(item.pressione,"-1232356");
			cmd.Parameters["FreCard"].Value = database.CheckNull(item.frecard,"-1232356");
			cmd.Parameters["Testicoli"].Value = database.CheckNull(item.testicoli,"-1232356");
			cmd.Parameters["Soffi"].Value = database.CheckNull(item.soffi,"-1232356");
			cmd.Parameters["Telarca"].Value = database.CheckNull(item.telarca,"-1232356");
			cmd.Parameters["Pubarca"].Value = database.CheckNull(item.pubarca,"-1232356");
			cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob,"-1232356");
			cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril,"-1232356");
			cmd.Parameters["Scoliosi"].Value = database.CheckNull(item.scoliosi,"-1232356");
			cmd.Parameters["Arti"].Value = database.CheckNull(item.arti,"-1232356");
			cmd.Parameters["Carie"].Value = database.CheckNull(item.carie,"-1232356");
			cmd.Parameters["Alvo"].Value = database.CheckNull(item.alvo,"-1232356");
			cmd.Parameters["Td"].Value = database.CheckNull(item.td,"-1232356");
			cmd.Parameters["Epb"].Value = database.CheckNull(item.epb,"-1232356");
			cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot,"-1232356");
			cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota,"-1232356");
			cmd.Parameters["DiffScol"].Value = database.CheckNull(item.diffscol,"-1232356");
			cmd.Parameters["DiffScolNota"].Value = database.CheckNull(item.diffscolnota,"-1232356");
			cmd.Parameters["Fisica"].Value = database.CheckNull(item.fisica,"-1232356");
			cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp,"-1232356");
			cmd.Parameters["Gin"].Value = database.CheckNull(item.gin,"-1232356");
			cmd.Parameters["Casco"].Value = database.CheckNull(item.casco,"-1232356");
			cmd.Parameters["Anneg"].Value = database.CheckNull(item.anneg,"-1232356");
			cmd.Parameters["Elett"].Value = database.CheckNull(item.elett,"-1232356");
			cmd.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana,"-1232356");
			cmd.Parameters["Alcool"].Value = database.CheckNull(item.alcool,"-1232356");
			cmd.Parameters["TV"].Value = database.CheckNull(item.tv,"-1232356");
			cmd.Parameters["Giochi"].Value = database.CheckNull(item.giochi,"-1232356");
			cmd.Parameters["Adescamento"].Value = database.CheckNull(item.adescamento,"-1232356");
			cmd.Parameters["IgieneOrale"].Value = database.CheckNull(item.igieneorale,"-1232356");
			cmd.Parameters["Ses"].Value = database.CheckNull(item.ses,"-1232356");
			cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione,"-1232356");
			cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri,"-1232356");
			cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota,"-1232356");
	// USER_UPDATE ignores item and takes Global.CodiceMedicoLogin, so the row records whoever is
	// logged in at save time. The parameter is VarChar 6, so a longer login code is cut to six
	// characters.
	cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa,"-1232356");
			cmd.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti,"-1232356");
			cmd.Parameters["Sostegno"].Value = database.CheckNull(item.sostegno,"-1232356");
			cmd.Parameters["Vaccini"].Value = database.CheckNull(item.vaccini,"-1232356");
			cmd.Parameters["Occlusioni"].Value = database.CheckNull(item.occlusioni,"-1232356");
			cmd.Parameters["Varicocele"].Value = database.CheckNull(item.varicocele,"-1232356");
	// The result follows the same rule as base_elimina: 0 from database.Execute gives false, and
	// anything else gives true.
	int i = database.Execute(ref cmd);
	if(i == 0)
		return false;
	else {
		return true;
	}
}

/// <summary>
/// Overwrites every data column of the row whose UID equals item.uid. A field that was never filled
/// on item is written too; it is not kept from the stored row. UID appears only in the WHERE
/// clause, so it is never changed. If database.Execute reports 0, the method returns false.
/// </summary>
private bool modifica(dati_PedBilancioUndici item)
{
	// TIME_UPDATE and TIME_SINC are reset to the server's GETDATE() on every update, as they are
	// on insert. Any earlier values of these columns are therefore lost.
	SqlCommand cmd = new SqlCommand(@"update [PedBilancioUndici] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [Comune] = @Comune, [AlimSpec] = @AlimSpec, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [Pressione] = @Pressione, [FreCard] = @FreCard, [Testicoli] = @Testicoli, [Soffi] = @Soffi, [Telarca] = @Telarca, [Pubarca] = @Pubarca, [EsamOb] = @EsamOb, [ElemRil] = @ElemRil, [Scoliosi] = @Scoliosi, [Arti] = @Arti, [Carie] = @Carie, [Alvo] = @Alvo, [Td] = @Td, [Epb] = @Epb, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [DiffScol] = @DiffScol, [DiffScolNota] = @DiffScolNota, [Fisica] = @Fisica, [AutoTrasp] = @AutoTrasp, [Gin] = @Gin, [Casco] = @Casco, [Anneg] = @Anneg, [Elett] = @Elett, [PromAlimSana] = @PromAlimSana, [Alcool] = @Alcool, [TV] = @TV, [Giochi] = @Giochi, [Adescamento] = @Adescamento, [IgieneOrale] = @IgieneOrale, [Ses] = @Ses, [Conclusione] = @Conclusione, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [Sostegno] = @Sostegno, [Vaccini] = @Vaccini, [Occlusioni] = @Occlusioni, [Varicocele] = @Varicocele, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
	// This block mirrors the one in inserisci parameter for parameter, with the same names, types
	// and sizes. Both lists need the same change when a column is added or resized.
	cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
			cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
			cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
			cmd.Parameters.Add("Comune", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Peso", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
			cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("FreCard", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Testicoli", SqlDbType.VarChar, 20);
			cmd.Parameters.Add("Soffi", SqlDbType.Int, 4);
			cmd.Parameters.Add("Telarca", SqlDbType.Int, 4);
			cmd.Parameters.Add("Pubarca", SqlDbType.Int, 4);
			cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
			cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Scoliosi", SqlDbType.Int, 4);
			cmd.Parameters.Add("Arti", SqlDbType.Int, 4);
			cmd.Parameters.Add("Carie", SqlDbType.Int, 4);
			cmd.Parameters.Add("Alvo", SqlDbType.Int, 4);
			cmd.Parameters.Add("Td", SqlDbType.Int, 4);
			cmd.Parameters.Add("Epb", SqlDbType.Int, 4);
			cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
			cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("DiffScol", SqlDbType.Int, 4);
			cmd.Parameters.Add("DiffScolNota", SqlDbType.VarChar, 255);
			cmd.Parameters.Add("Fisica", SqlDbType.Int, 4);
			cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
			cmd.Parameters.Add("Gin", SqlDbType.Int, 4);
			cmd.Parameters.Add("Casco", SqlDbType.Int, 4);
			cmd.Parameters.Add("Anneg", SqlDbType.Int, 4);
			cmd.Parameters.Add("Elett", SqlDbType.Int, 4);
			cmd.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
			cmd.Parameters.Add("Alcool", SqlDbType.Int, 4);
			cmd.Parameters.Add("TV", SqlDbType.Int, 4);
			cmd.Parameters.Add("Giochi", SqlDbType.Int, 4);
			cmd.Parameters.Add("Adescamento", SqlDbType.Int, 4);
			cmd.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
			cmd.Parameters.Add("Ses", SqlDbType.Int, 4);
			cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
			cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
			cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
	cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
			cmd.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
			cmd.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
			cmd.Parameters.Add("Sostegno", SqlDbType.Int, 4);
			cmd.Parameters.Add("Vaccini", SqlDbType.Int, 4);
			cmd.Parameters.Add("Occlusioni", SqlDbType.Int, 4);
			cmd.Parameters.Add("Varicocele", SqlDbType.Int, 4);
	cmd.Parameters["UID"].Value = database.CheckNull(item.uid,"-1232356");
			cmd.Parameters["Codice"].Value = database.CheckNull(item.codice,"-1232356");
			cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp,"-1232356");
			cmd.Parameters["Comune"].Value = database.CheckNull(item.comune,"-1232356");
			cmd.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec,"-1232356");
			cmd.Parameters["Peso"].Value = database.CheckNull(item.peso,"-1232356");
			cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso,"-1232356");
			cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza,"-1232356");
			cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza,"-1232356");
			cmd.Parameters["Pressione"].Value = database.CheckNull(item.pressione,"-1232356");
			cmd.Parameters["FreCard"].Value = database.CheckNull(item.frecard,"-1232356");
			cmd.Parameters["Testicoli"].Value = database.CheckNull(item.testicoli,"-1232356");
			cmd.Parameters["Soffi"].Value = database.CheckNull(item.soffi,"-1232356");
			cmd.Parameters["Telarca"].Value = database.CheckNull(item.telarca,"-1232356");
			cmd.Parameters["Pubarca"].Value = database.CheckNull(item.pubarca,"-1232356");
			cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob,"-1232356");
			cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril,"-1232356");
			cmd.Parameters["Scoliosi"].Value = database.CheckNull(item.scoliosi,"-1232356");
			cmd.Parameters["Arti"].Value = database.CheckNull(item.arti,"-1232356");
			cmd.Parameters["Carie"].Value = database.CheckNull(item.carie,"-1232356");
			cmd.Parameters["Alvo"].Value = database.CheckNull(item.alvo,"-1232356");
			cmd.Parameters["Td"].Value = database.CheckNull(item.td,"-1232356");
			cmd.Parameters["Epb"].Value = database.CheckNull(item.epb,"-1232356");
			cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot,"-1232356");
			cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota,"-1232356");
			cmd.Parameters["DiffScol"].Value = database.CheckNull(item.diffscol,"-1232356");
			cmd.Parameters["DiffScolNota"].Value = database.CheckNull(item.diffscolnota,"-1232356");
			cmd.Parameters["Fisica"].Value = database.CheckNull(item.fisica,"-1232356");
			cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp,"-1232356");
			cmd.Parameters["Gin"].Value = database.CheckNull(item.gin,"-1232356");
			cmd.Parameters["Casco"].Value = database.CheckNull(item.casco,"-1232356");
			cmd.Parameters["Anneg"].Value = database.CheckNull(item.anneg,"-1232356");
			cmd.Parameters["Elett"].Value = database.CheckNull(item.elett,"-1232356");
			cmd.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana,"-1232356");
			cmd.Parameters["Alcool"].Value = database.CheckNull(item.alcool,"-1232356");
			cmd.Parameters["TV"].Value = database.CheckNull(item.tv,"-1232356");
			cmd.Parameters["Giochi"].Value = database.CheckNull(item.giochi,"-1232356");
			cmd.Parameters["Adescamento"].Value = database.CheckNull(item.adescamento,"-1232356");
			cmd.Parameters["IgieneOrale"].Value = database.CheckNull(item.igieneorale,"-1232356");
			cmd.Parameters["Ses"].Value = database.CheckNull(item.ses,"-1232356");
			cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione,"-1232356");
			cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri,"-1232356");
			cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota,"-1232356");
	// As in inserisci, the editor that is recorded is the current login and not a value carried by
	// item.
	cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
			cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa,"-1232356");
			cmd.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti,"-1232356");
			cmd.Parameters["Sostegno"].Value = database.CheckNull(item.sostegno,"-1232356");
			cmd.Parameters["Vaccini"].Value = database.CheckNull(item.vaccini,"-1232356");
			cmd.Parameters["Occlusioni"].Value = database.CheckNull(item.occlusioni,"-1232356");
			cmd.Parameters["Varicocele"].Value = database.CheckNull(item.varicocele,"-1232356");
	int i = database.Execute(ref cmd);
	if(i == 0)
		return false;
	else
		return true;
}

/// <summary>
/// Builds a dati_PedBilancioUndici from one result row. Text columns use ToString, which turns
/// DBNull into an empty string, so text fields never come back null. UID, DataComp and each integer
/// column are assigned only when they are not DBNull; otherwise they stay as the new object holds
/// them. TIME_UPDATE, USER_UPDATE and TIME_SINC are not read at all.
/// </summary>
private dati_PedBilancioUndici drToDataField(DataRow dr)
{
	dati_PedBilancioUndici item = new dati_PedBilancioUndici();
	if(dr["UID"] != DBNull.Value) {
		// The UID is formatted as text and parsed back with Guid.Parse. A uniqueidentifier value
		// written in its standard text form round-trips to the same Guid.
		item.uid = Guid.Parse(dr["UID"].ToString());
	}
	// Columns are looked up by name. A renamed or missing column makes the DataRow indexer throw
	// ArgumentException here, when the row is mapped, and not when the query runs.
	item.codice = dr["Codice"].ToString();
	if(dr["DataComp"] != DBNull.Value) {
		// Convert.ToDateTime keeps both the date part and the time part of the stored value.
		item.datacomp = Convert.ToDateTime(dr["DataComp"]);
	}
	item.comune = dr["Comune"].ToString();
	item.alimspec = dr["AlimSpec"].ToString();
	item.peso = dr["Peso"].ToString();
	item.percpeso = dr["PercPeso"].ToString();
	item.lunghezza = dr["Lunghezza"].ToString();
	item.perclunghezza = dr["PercLunghezza"].ToString();
	item.pressione = dr["Pressione"].ToString();
	item.frecard = dr["FreCard"].ToString();
	item.testicoli = dr["Testicoli"].ToString();
	// A NULL here leaves item.soffi as the constructor set it. The same pattern repeats for every
	// integer column below, through Varicocele.
	if(dr["Soffi"] != DBNull.Value) {
		item.soffi = Convert.ToInt32(dr["Soffi"]);
	}
	if(dr["Telarca"] != DBNull.Value) {
		item.telarca = Convert.ToInt32(dr["Telarca"]);
	}
	if(dr["Pubarca"] != DBNull.Value) {
		item.pubarca = Convert.ToInt32(dr["Pubarca"]);
	}
	if(dr["EsamOb"] != DBNull.Value) {
		item.esamob = Convert.ToInt32(dr["EsamOb"]);
	}
	item.elemril = dr["ElemRil"].ToString();
	if(dr["Scoliosi"] != DBNull.Value) {
		item.scoliosi = Convert.ToInt32(dr["Scoliosi"]);
	}
	if(dr["Arti"] != DBNull.Value) {
		item.arti = Convert.ToInt32(dr["Arti"]);
	}
	if(dr["Carie"] != DBNull.Value) {
		item.carie = Convert.ToInt32(dr["Carie"]);
	}
	if(dr["Alvo"] != DBNull.Value) {
		item.alvo = Convert.ToInt32(dr["Alvo"]);
	}
	if(dr["Td"] != DBNull.Value) {
		item.td = Convert.ToInt32(dr["Td"]);
	}
	if(dr["Epb"] != DBNull.Value) {
		item.epb = Convert.ToInt32(dr["Epb"]);
	}
	if(dr["SvilPsicMot"] != DBNull.Value) {
		item.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]);
	}
	item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
	if(dr["DiffScol"] != DBNull.Value) {
		item.diffscol = Convert.ToInt32(dr["DiffScol"]);
	}
	item.diffscolnota = dr["DiffScolNota"].ToString();
	if(dr["Fisica"] != DBNull.Value) {
		item.fisica = Convert.ToInt32(dr["Fisica"]);
	}
	if(dr["AutoTrasp"] != DBNull.Value) {
		item.autotrasp = Convert.ToInt32(dr["AutoTrasp"]);
	}
	if(dr["Gin"] != DBNull.Value) {
		item.gin = Convert.ToInt32(dr["Gin"]);
	}
	if(dr["Casco"] != DBNull.Value) {
		item.casco = Convert.ToInt32(dr["Casco"]);
	}
	if(dr["Anneg"] != DBNull.Value) {
		item.anneg = Convert.ToInt32(dr["Anneg"]);
	}
	if(dr["Elett"] != DBNull.Value) {
		item.elett = Convert.ToInt32(dr["Elett"]);
	}
	if(dr["PromAlimSana"] != DBNull.Value) {
		item.promalimsana = Convert.ToInt32(dr["PromAlimSana"]);
	}
	if(dr["Alcool"] != DBNull.Value) {
		item.alcool = Convert.ToInt32(dr["Alcool"]);
	}
	if(dr["TV"] != DBNull.Value) {
		item.tv = Convert.ToInt32(dr["TV"]);
	}
	if(dr["Giochi"] != DBNull.Value) {
		item.giochi = Convert.ToInt32(dr["Giochi"]);
	}
	if(dr["Adescamento"] != DBNull.Value) {
		item.adescamento = Convert.ToInt32(dr["Adescamento"]);
	}
	if(dr["IgieneOrale"] != DBNull.Value) {
		item.igieneorale = Convert.ToInt32(dr["IgieneOrale"]);
	}
	if(dr["Ses"] != DBNull.Value) {
		item.ses = Convert.ToInt32(dr["Ses"]);
	}
	if(dr["Conclusione"] != DBNull.Value) {
		item.conclusione = Convert.ToInt32(dr["Conclusione"]);
	}
	if(dr["Ricoveri"] != DBNull.Value) {
		item.ricoveri = Convert.ToInt32(dr["Ricoveri"]);
	}
	// RicoveriNota is text like ElemRil and the other note columns, so a NULL becomes "" instead
	// of leaving the field unset.
	item.ricoverinota = dr["RicoveriNota"].ToString();
	if(dr["FumoCasa"] != DBNull.Value) {
		item.fumocasa = Convert.ToInt32(dr["FumoCasa"]);
	}
	if(dr["PrevIncidenti"] != DBNull.Value) {
		item.previncidenti = Convert.ToInt32(dr["PrevIncidenti"]);
	}
	if(dr["Sostegno"] != DBNull.Value) {
		item.sostegno = Convert.ToInt32(dr["Sostegno"]);
	}
	if(dr["Vaccini"] != DBNull.Value) {
		item.vaccini = Convert.ToInt32(dr["Vaccini"]);
	}
	if(dr["Occlusioni"] != DBNull.Value) {
		item.occlusioni = Convert.ToInt32(dr["Occlusioni"]);
	}
	if(dr["Varicocele"] != DBNull.Value) {
		item.varicocele = Convert.ToInt32(dr["Varicocele"]);
	}
	// The object is fully built at this point. It is either returned alone by base_getItem or
	// added to the list in base_getList.
	return item;
}


	/// <summary>
	/// Saves item as either an insert or an update. It returns false at once, without touching the
	/// database, when IsValid fails. Otherwise only the UID decides the path. For example, a new
	/// item whose uid is not in the table makes base_getItem return null, so inserisci runs. Saving
	/// that same item again finds the row, so modifica runs. The lookup and the write are two
	/// separate commands.
	/// </summary>
	protected bool base_Salva(dati_PedBilancioUndici item)
	{
		// The rules behind IsValid belong to dati_PedBilancioUndici. A false here is the same
		// return value as a failed insert or update, so a caller cannot tell a rejected item from
		// a write that changed nothing.
		if(!item.IsValid())
			return false;
		
		// The whole row is read only to test whether it exists. Codice plays no part in the
		// choice, so two items with equal Codice and different UIDs become two separate rows.
		if(base_getItem(item.uid) == null) {
			return inserisci(item);
		}
		else {
			return modifica(item);
		}
	}


}
