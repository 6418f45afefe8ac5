/*
 * Reads and writes rows of the PedBilancioDieci table as dati_PedBilancioDieci objects, building
 * one SqlCommand per operation and running it through the shared database helper. Reads turn each
 * DataRow into an object with drToDataField. base_Salva first calls the item's IsValid, then looks
 * the UID up with base_getItem and hands the item to inserisci when no row comes back or to
 * modifica when one does. Each write reports success as a nonzero result from database.Execute,
 * stamps TIME_UPDATE and TIME_SINC with the server clock, and takes USER_UPDATE from
 * Global.CodiceMedicoLogin rather than from the item.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract, so it is reached through a derived class; its members are protected or private, so
/// outside code cannot call them directly.
/// </summary>
public abstract class PedBilancioDieciBase 
{
	/// <summary>
	/// Deletes the row with this UID and returns true when database.Execute returns nonzero; a UID
	/// with no row gives false rather than an error.
	/// </summary>
	protected bool base_elimina(Guid uid)
    {
		SqlCommand cmdQuery = new SqlCommand(@"delete from [PedBilancioDieci] 
				WHERE [UID] = @UID");
		// UniqueIdentifier is the SQL Server type for a Guid, and 16 is its length in bytes.
		cmdQuery.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmdQuery.Parameters["UID"].Value = uid;
		return (database.Execute(ref cmdQuery) != 0);	
    }
	
	
	/// <summary>
	/// Returns the row with this UID mapped through drToDataField, or null when none matches;
	/// base_Salva relies on that null to choose between insert and update.
	/// </summary>
	protected dati_PedBilancioDieci base_getItem(Guid uid)
    {
		SqlCommand cmdQuery = new SqlCommand(@"select * from [PedBilancioDieci] 
				WHERE [UID] = @UID");
		cmdQuery.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmdQuery.Parameters["UID"].Value = uid;
		DataTable dt = database.getDataTableFromCmd(ref cmdQuery);
		dati_PedBilancioDieci item = null;
		// Only the first row is read, so if several rows shared a UID the others would be ignored.
		if(dt.Rows.Count > 0)
		{
			item = drToDataField(dt.Rows[0]);
		}
		return item;
	}
	/// <summary>
	/// Returns every record whose Codice equals the given text. A null, empty or "-1" codice
	/// returns the whole table, and no match returns an empty list rather than null.
	/// </summary>
	protected List<dati_PedBilancioDieci> base_getList(string codice) {
		// WHERE 1=1 is always true, so the optional filter below can be appended with a leading
		// AND whether or not it applies.
		SqlCommand cmdQuery = new SqlCommand(@"select * from [PedBilancioDieci] 
				WHERE 1=1 ");
		if(!(codice == null || codice.ToString() == "" || codice.ToString() == "-1"))
		{
			// The code is passed as a parameter, not spliced into the text. It must equal Codice,
			// so "12" does not match "A123".
			cmdQuery.CommandText += " AND [PedBilancioDieci].Codice = @codice";
			// With size 16, SqlClient sends at most 16 characters of codice, the same limit
			// inserisci and modifica use when storing it.
			cmdQuery.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmdQuery.Parameters["codice"].Value = codice;
		}
		DataTable dt = database.getDataTableFromCmd(ref cmdQuery);
		List<dati_PedBilancioDieci> listField = new List<dati_PedBilancioDieci>();
		foreach(DataRow dr in dt.Rows)
		{
			listField.Add(drToDataField(dr));
		}
		return listField;
	}
	
	
	/// <summary>
	/// Adds the item as a new row; base_Salva calls it only after base_getItem found no row with
	/// this UID. TIME_UPDATE and TIME_SINC have no parameters: GETDATE() in the VALUES list fills
	/// both from the database server's clock at insert time.
	/// </summary>
	private bool inserisci(dati_PedBilancioDieci item)
	{
		SqlCommand cmdQuery = new SqlCommand(@"insert into [PedBilancioDieci] ([UID], [Codice], [DataComp], [Comune], [AlimSpec], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [Pressione], [FreCard], [Soffi], [Telarca], [Pubarca], [EsamOb], [ElemRil], [Scoliosi], [Carie], [Dent], [Nott], [Alvo], [Fluoro], [SvilPsicMot], [SvilPsicMotNota], [DiffScol], [DiffScolNota], [Fisica], [AutoTrasp], [Ustioni], [Casco], [Elett], [PromAlimSana], [TV], [Adescamento], [IgieneOrale], [Conclusione], [Ricoveri], [RicoveriNota], [TIME_UPDATE], [USER_UPDATE], [FumoCasa], [PrevIncidenti], [Sostegno], [TempiTVPC], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @Comune, @AlimSpec, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @Pressione, @FreCard, @Soffi, @Telarca, @Pubarca, @EsamOb, @ElemRil, @Scoliosi, @Carie, @Dent, @Nott, @Alvo, @Fluoro, @SvilPsicMot, @SvilPsicMotNota, @DiffScol, @DiffScolNota, @Fisica, @AutoTrasp, @Ustioni, @Casco, @Elett, @PromAlimSana, @TV, @Adescamento, @IgieneOrale, @Conclusione, @Ricoveri, @RicoveriNota, GETDATE(), @USER_UPDATE, @FumoCasa, @PrevIncidenti, @Sostegno, @TempiTVPC, GETDATE())");
		// SqlClient binds parameters by name, so the order of these Adds does not matter; each
		// name only has to match an @name in the statement.
		cmdQuery.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmdQuery.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmdQuery.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
		cmdQuery.Parameters.Add("Comune", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
		// VarChar sizes cap what is sent: Peso, PercPeso and PercLunghezza take at most 6
		// characters, Lunghezza 10, Pressione and FreCard 20.
		cmdQuery.Parameters.Add("Peso", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
		cmdQuery.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
		cmdQuery.Parameters.Add("FreCard", SqlDbType.VarChar, 20);
		// Int and DateTime are fixed-size types, so the size argument on these Adds does not limit
		// the value.
		cmdQuery.Parameters.Add("Soffi", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Telarca", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Pubarca", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("EsamOb", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("Scoliosi", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Carie", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Dent", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Nott", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Alvo", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Fluoro", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("DiffScol", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("DiffScolNota", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("Fisica", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Ustioni", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Casco", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Elett", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("TV", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Adescamento", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Conclusione", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Sostegno", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("TempiTVPC", SqlDbType.Int, 4);
		// Every value here, the UID and the int fields included, passes through database.CheckNull
		// with the same second argument; modifica skips that call for the UID and the int fields.
		cmdQuery.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmdQuery.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmdQuery.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmdQuery.Parameters["Comune"].Value = database.CheckNull(item.comune, "-1232356");
		cmdQuery.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec, "-1232356");
		cmdQuery.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmdQuery.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmdQuery.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmdQuery.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmdQuery.Parameters["Pressione"].Value = database.CheckNull(item.pressione, "-1232356");
		cmdQuery.Parameters["FreCard"].Value = database.CheckNull(item.frecard, "-1232356");
		cmdQuery.Parameters["Soffi"].Value = database.CheckNull(item.soffi, "-1232356");
		cmdQuery.Parameters["Telarca"].Value = database.CheckNull(item.telarca, "-1232356");
		cmdQuery.Parameters["Pubarca"].Value = database.CheckNull(item.pubarca, "-1232356");
		cmdQuery.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
		cmdQuery.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmdQuery.Parameters["Scoliosi"].Value = database.CheckNull(item.scoliosi, "-1232356");
		cmdQuery.Parameters["Carie"].Value = database.CheckNull(item.carie, "-1232356");
		cmdQuery.Parameters["Dent"].Value = database.CheckNull(item.dent, "-1232356");
		cmdQuery.Parameters["Nott"].Value = database.CheckNull(item.nott, "-1232356");
		cmdQuery.Parameters["Alvo"].Value = database.CheckNull(item.alvo, "-1232356");
		cmdQuery.Parameters["Fluoro"].Value = database.CheckNull(item.fluoro, "-1232356");
		cmdQuery.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
		cmdQuery.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmdQuery.Parameters["DiffScol"].Value = database.CheckNull(item.diffscol, "-1232356");
		cmdQuery.Parameters["DiffScolNota"].Value = database.CheckNull(item.diffscolnota, "-1232356");
		cmdQuery.Parameters["Fisica"].Value = database.CheckNull(item.fisica, "-1232356");
		cmdQuery.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
		cmdQuery.Parameters["Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
		cmdQuery.Parameters["Casco"].Value = database.CheckNull(item.casco, "-1232356");
		cmdQuery.Parameters["Elett"].Value = database.CheckNull(item.elett, "-1232356");
		cmdQuery.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
		cmdQuery.Parameters["TV"].Value = database.CheckNull(item.tv, "-1232356");
		cmdQuery.Parameters["Adescamento"].Value = database.CheckNull(item.adescamento, "-1232356");
		cmdQuery.Parameters["IgieneOrale"].Value = database.CheckNull(item.igieneorale, "-1232356");
		cmdQuery.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
		cmdQuery.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
		cmdQuery.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin, not from the item, and is sent without
		// CheckNull into a VarChar 6 parameter.
		cmdQuery.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmdQuery.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
		cmdQuery.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
		cmdQuery.Parameters["Sostegno"].Value = database.CheckNull(item.sostegno, "-1232356");
		cmdQuery.Parameters["TempiTVPC"].Value = database.CheckNull(item.tempitvpc, "-1232356");
		return (database.Execute(ref cmdQuery) != 0);
	}
	
	
	/// <summary>
	/// Overwrites every column of the row whose UID equals item.uid. The UID appears only in the
	/// WHERE clause, so it picks the row and is never changed, while Codice can be. With no
	/// matching row nothing is written and the method returns false. TIME_UPDATE and TIME_SINC are
	/// both reset to GETDATE() on each update.
	/// </summary>
	private bool modifica(dati_PedBilancioDieci item)
	{
		SqlCommand cmdQuery = new SqlCommand(@"update [PedBilancioDieci] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [Comune] = @Comune, [AlimSpec] = @AlimSpec, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [Pressione] = @Pressione, [FreCard] = @FreCard, [Soffi] = @Soffi, [Telarca] = @Telarca, [Pubarca] = @Pubarca, [EsamOb] = @EsamOb, [ElemRil] = @ElemRil, [Scoliosi] = @Scoliosi, [Carie] = @Carie, [Dent] = @Dent, [Nott] = @Nott, [Alvo] = @Alvo, [Fluoro] = @Fluoro, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [DiffScol] = @DiffScol, [DiffScolNota] = @DiffScolNota, [Fisica] = @Fisica, [AutoTrasp] = @AutoTrasp, [Ustioni] = @Ustioni, [Casco] = @Casco, [Elett] = @Elett, [PromAlimSana] = @PromAlimSana, [TV] = @TV, [Adescamento] = @Adescamento, [IgieneOrale] = @IgieneOrale, [Conclusione] = @Conclusione, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [Sostegno] = @Sostegno, [TempiTVPC] = @TempiTVPC, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		cmdQuery.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmdQuery.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmdQuery.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
		cmdQuery.Parameters.Add("Comune", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("Peso", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
		cmdQuery.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
		cmdQuery.Parameters.Add("FreCard", SqlDbType.VarChar, 20);
		cmdQuery.Parameters.Add("Soffi", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Telarca", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Pubarca", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("EsamOb", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("Scoliosi", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Carie", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Dent", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Nott", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Alvo", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Fluoro", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("DiffScol", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("DiffScolNota", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("Fisica", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Ustioni", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Casco", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Elett", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("TV", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Adescamento", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Conclusione", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		cmdQuery.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmdQuery.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("Sostegno", SqlDbType.Int, 4);
		cmdQuery.Parameters.Add("TempiTVPC", SqlDbType.Int, 4);
		// Fields that may be null or unset go through database.CheckNull, as in inserisci.
		cmdQuery.Parameters["UID"].Value = item.uid;
		cmdQuery.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmdQuery.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmdQuery.Parameters["Comune"].Value = database.CheckNull(item.comune, "-1232356");
		cmdQuery.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec, "-1232356");
		cmdQuery.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmdQuery.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmdQuery.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmdQuery.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmdQuery.Parameters["Pressione"].Value = database.CheckNull(item.pressione, "-1232356");
		cmdQuery.Parameters["FreCard"].Value = database.CheckNull(item.frecard, "-1232356");
		// Like the UID above, the int fields from here on are assigned directly, so each is sent
		// as the item holds it, 0 included.
		cmdQuery.Parameters["Soffi"].Value = item.soffi;
		cmdQuery.Parameters["Telarca"].Value = item.telarca;
		cmdQuery.Parameters["Pubarca"].Value = item.pubarca;
		cmdQuery.Parameters["EsamOb"].Value = item.esamob;
		cmdQuery.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmdQuery.Parameters["Scoliosi"].Value = item.scoliosi;
		cmdQuery.Parameters["Carie"].Value = item.carie;
		cmdQuery.Parameters["Dent"].Value = item.dent;
		cmdQuery.Parameters["Nott"].Value = item.nott;
		cmdQuery.Parameters["Alvo"].Value = item.alvo;
		cmdQuery.Parameters["Fluoro"].Value = item.fluoro;
		cmdQuery.Parameters["SvilPsicMot"].Value = item.svilpsicmot;
		cmdQuery.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmdQuery.Parameters["DiffScol"].Value = item.diffscol;
		cmdQuery.Parameters["DiffScolNota"].Value = database.CheckNull(item.diffscolnota, "-1232356");
		cmdQuery.Parameters["Fisica"].Value = item.fisica;
		cmdQuery.Parameters["AutoTrasp"].Value = item.autotrasp;
		cmdQuery.Parameters["Ustioni"].Value = item.ustioni;
		cmdQuery.Parameters["Casco"].Value = item.casco;
		cmdQuery.Parameters["Elett"].Value = item.elett;
		cmdQuery.Parameters["PromAlimSana"].Value = item.promalimsana;
		cmdQuery.Parameters["TV"].Value = item.tv;
		cmdQuery.Parameters["Adescamento"].Value = item.adescamento;
		cmdQuery.Parameters["IgieneOrale"].Value = item.igieneorale;
		cmdQuery.Parameters["Conclusione"].Value = item.conclusione;
		cmdQuery.Parameters["Ricoveri"].Value = item.ricoveri;
		cmdQuery.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		cmdQuery.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmdQuery.Parameters["FumoCasa"].Value = item.fumocasa;
		cmdQuery.Parameters["PrevIncidenti"].Value = item.previncidenti;
		cmdQuery.Parameters["Sostegno"].Value = item.sostegno;
		cmdQuery.Parameters["TempiTVPC"].Value = item.tempitvpc;
		return (database.Execute(ref cmdQuery) != 0);
	}
	
	
	
	
	/// <summary>
	/// Builds one object from one row. String columns use ToString(), so a NULL becomes an empty
	/// string; the UID, DataComp and int columns are checked for DBNull and, when NULL, keep
	/// whatever value the new object starts with.
	/// </summary>
	private dati_PedBilancioDieci drToDataField(DataRow dr)
	{
		dati_PedBilancioDieci item = new dati_PedBilancioDieci();
		// The Guid is read through its string form and parsed back into a Guid.
		if(dr["UID"] != System.DBNull.Value) item.uid = Guid.Parse(dr["UID"].ToString());
		item.codice = dr["Codice"].ToString();
		if(dr["DataComp"] != System.DBNull.Value) item.datacomp = Convert.ToDateTime(dr["DataComp"]);
		item.comune = dr["Comune"].ToString();
		item.alimspec = dr["AlimSpec"].ToString();
		item.peso = dr["Peso"].ToString();
		item.percpeso = dr["PercPeso"].ToString();
		item.lunghezza = dr["Lunghezza"].ToString();
		item.perclunghezza = dr["PercLunghezza"].ToString();
		item.pressione = dr["Pressione"].ToString();
		item.frecard = dr["FreCard"].ToString();
		// When an int column is NULL and the property starts at 0, the resulting object fails
		// base_IsValid, which rejects a zero in any int field.
		if(dr["Soffi"] != System.DBNull.Value) item.soffi = Convert.ToInt32(dr["Soffi"]);
		if(dr["Telarca"] != System.DBNull.Value) item.telarca = Convert.ToInt32(dr["Telarca"]);
		if(dr["Pubarca"] != System.DBNull.Value) item.pubarca = Convert.ToInt32(dr["Pubarca"]);
		if(dr["EsamOb"] != System.DBNull.Value) item.esamob = Convert.ToInt32(dr["EsamOb"]);
		item.elemril = dr["ElemRil"].ToString();
		if(dr["Scoliosi"] != System.DBNull.Value) item.scoliosi = Convert.ToInt32(dr["Scoliosi"]);
		if(dr["Carie"] != System.DBNull.Value) item.carie = Convert.ToInt32(dr["Carie"]);
		if(dr["Dent"] != System.DBNull.Value) item.dent = Convert.ToInt32(dr["Dent"]);
		if(dr["Nott"] != System.DBNull.Value) item.nott = Convert.ToInt32(dr["Nott"]);
		if(dr["Alvo"] != System.DBNull.Value) item.alvo = Convert.ToInt32(dr["Alvo"]);
		if(dr["Fluoro"] != System.DBNull.Value) item.fluoro = Convert.ToInt32(dr["Fluoro"]);
		if(dr["SvilPsicMot"] != System.DBNull.Value) item.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]);
		item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
		if(dr["DiffScol"] != System.DBNull.Value) item.diffscol = Convert.ToInt32(dr["DiffScol"]);
		item.diffscolnota = dr["DiffScolNota"].ToString();
		if(dr["Fisica"] != System.DBNull.Value) item.fisica = Convert.ToInt32(dr["Fisica"]);
		if(dr["AutoTrasp"] != System.DBNull.Value) item.autotrasp = Convert.ToInt32(dr["AutoTrasp"]);
		if(dr["Ustioni"] != System.DBNull.Value) item.ustioni = Convert.ToInt32(dr["Ustioni"]);
		if(dr["Casco"] != System.DBNull.Value) item.casco = Convert.ToInt32(dr["Casco"]);
		if(dr["Elett"] != System.DBNull.Value) item.elett = Convert.ToInt32(dr["Elett"]);
		if(dr["PromAlimSana"] != System.DBNull.Value) item.promalimsana = Convert.ToInt32(dr["PromAlimSana"]);
		if(dr["TV"] != System.DBNull.Value) item.tv = Convert.ToInt32(dr["TV"]);
		if(dr["Adescamento"] != System.DBNull.Value) item.adescamento = Convert.ToInt32(dr["Adescamento"]);
		if(dr["IgieneOrale"] != System.DBNull.Value) item.igieneorale = Convert.ToInt32(dr["IgieneOrale"]);
		if(dr["Conclusione"] != System.DBNull.Value) item.conclusione = Convert.ToInt32(dr["Conclusione"]);
		if(dr["Ricoveri"] != System.DBNull.Value) item.ricoveri = Convert.ToInt32(dr["Ricoveri"]);
		item.ricoverinota = dr["RicoveriNota"].ToString();
		if(dr["FumoCasa"] != System.DBNull.Value) item.fumocasa = Convert.ToInt32(dr["FumoCasa"]);
		if(dr["PrevIncidenti"] != System.DBNull.Value) item.previncidenti = Convert.ToInt32(dr["PrevIncidenti"]);
		if(dr["Sostegno"] != System.DBNull.Value) item.sostegno = Convert.ToInt32(dr["Sostegno"]);
		if(dr["TempiTVPC"] != System.DBNull.Value) item.tempitvpc = Convert.ToInt32(dr["TempiTVPC"]);
		return item;
	}


	/// <summary>
	/// Returns false without touching the database when item.IsValid() fails. Otherwise the lookup
	/// by UID decides the write: no row means inserisci, an existing row means modifica. The lookup
	/// and the write are two separate commands.
	/// </summary>
	protected bool base_Salva(dati_PedBilancioDieci item)
	{
		if(!item.IsValid()) return false;
		// The full row is read here, but only whether it is null is used.
		if(base_getItem(item.uid) == null)
		{
			return inserisci(item);
		}
		else
		{
			return modifica(item);
		}
	}
}
