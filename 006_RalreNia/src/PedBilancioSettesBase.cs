/*
 * Maps rows of the SQL Server table PedBilancioSette to objects and back:
 * dati_PedBilancioSetteBase holds one row's values as properties plus a completeness check, and
 * PedBilancioSetteBase wraps the select, insert, update and delete commands. Reads go through
 * database.getDataTableFromCmd and then drToDataField, which turns each DataRow into a
 * dati_PedBilancioSette; writes go through database.Execute. base_Salva is the write entry point:
 * it rejects items whose IsValid returns false, then looks the UID up with base_getItem and picks
 * an insert for an unknown UID or an update for an existing one. Both writes stamp the row with
 * the logged-in user code from Global.CodiceMedicoLogin and with server time via GETDATE().
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Holds the values of one PedBilancioSette row as virtual properties, with a protected
/// completeness check that only derived code can call; drToDataField fills it from a DataRow and
/// inserisci and modifica read it back into command parameters.
/// </summary>
public abstract class dati_PedBilancioSetteBase
{
    /// <summary>
    /// Primary key and the only lookup key: base_Salva searches by it, so giving a loaded item a
    /// new uid makes the next save insert a new row instead of updating the old one.
    /// </summary>
    public virtual Guid uid { get; set; }
    public virtual string codice { get; set; }
    /// <summary>
    /// Left unassigned by drToDataField when DataComp is NULL, so it keeps the value a new
    /// dati_PedBilancioSette has.
    /// </summary>
    public virtual DateTime datacomp { get; set; }
    public virtual string alimspec { get; set; }
    /// <summary>
    /// Most int answers use 0 as "not given": drToDataField leaves them unassigned for a NULL
    /// column, and base_IsValid rejects 0.
    /// </summary>
    public virtual int fluoro { get; set; }
    /// <summary>
    /// Measurements are stored as text; both writes bind Peso and the three percentile fields as
    /// VarChar(6), Lunghezza and CircCranica as VarChar(10), and Pressione as VarChar(20).
    /// </summary>
    public virtual string peso { get; set; }
    public virtual string percpeso { get; set; }
    public virtual string lunghezza { get; set; }
    public virtual string perclunghezza { get; set; }
    public virtual string circcranica { get; set; }
    public virtual string perccirccranica { get; set; }
    public virtual string pressione { get; set; }
    public virtual int esamob { get; set; }
    /// <summary>
    /// Sneller, Cover and Lang are the only int values base_IsValid does not test, so 0 is accepted
    /// for these three.
    /// </summary>
    public virtual int sneller { get; set; }
    public virtual int cover { get; set; }
    public virtual int lang { get; set; }
    public virtual string elemril { get; set; }
    public virtual int svilpsicmot { get; set; }
    public virtual string svilpsicmotnota { get; set; }
    public virtual int autotrasp { get; set; }
    public virtual int annegamento { get; set; }
    public virtual int ustioni { get; set; }
    public virtual int casco { get; set; }
    public virtual int vaccdate { get; set; }
    public virtual int promalimsana { get; set; }
    public virtual int igieneorale { get; set; }
    public virtual int fisica { get; set; }
    public virtual int tv { get; set; }
    public virtual int conclusione { get; set; }
    public virtual string problemirilevanti { get; set; }
    public virtual int ricoveri { get; set; }
    public virtual string ricoverinota { get; set; }
    public virtual int prsoccorso { get; set; }
    public virtual string prsoccorsonota { get; set; }
    /// <summary>
    /// Cons1, Cons2, AlimSpec, ElemRil, ProblemiRilevanti and the note fields are bound as
    /// VarChar(255) on both writes.
    /// </summary>
    public virtual string cons1 { get; set; }
    public virtual string cons2 { get; set; }
    public virtual int fumocasa { get; set; }
    public virtual int previncidenti { get; set; }
    public virtual int spazzolino { get; set; }
    public virtual int tempitvpc { get; set; }

    /// <summary>
    /// Returns false when codice is null or empty or when any of the 19 tested int answers is 0;
    /// negative ints, empty text fields other than codice and the three untested ints all pass.
    /// Example: an item mapped from a row whose Casco is NULL has casco 0 and fails.
    /// </summary>
    protected bool base_IsValid()
    {
        // Convert.ToString on the string codice returns it unchanged, so IsNullOrEmpty catches
        // both a null and an empty code.
        if (string.IsNullOrEmpty(Convert.ToString(this.uid)) || string.IsNullOrEmpty(Convert.ToString(this.codice)) || this.fluoro == 0 || this.esamob == 0 || this.svilpsicmot == 0 || this.autotrasp == 0 || this.annegamento == 0 || this.ustioni == 0 || this.casco == 0 || this.vaccdate == 0 || this.promalimsana == 0 || this.igieneorale == 0 || this.fisica == 0 || this.tv == 0 || this.conclusione == 0 || this.ricoveri == 0 || this.prsoccorso == 0 || this.fumocasa == 0 || this.previncidenti == 0 || this.spazzolino == 0 || this.tempitvpc == 0)
        {
            return false;
        }
        return true;
    }
}
/// <summary>
/// Contiene attributi di salvataggio e lettura per la tabella [PedBilancioSette]
/// </summary>
public abstract class PedBilancioSetteBase
{
    /// <summary>
    /// Elimina l'elemento dalla tabella PedBilancioSette
    /// </summary>
    /// <param name="uid">guid chiave primaria tabella</param>
    /// <returns>true se ha funzionato</returns>
    protected bool base_elimina(Guid uid)
    {
        // Deletes by primary key only and returns true when database.Execute returns a nonzero
        // value, false when it returns 0.
        SqlCommand cmd= new SqlCommand(@"delete from [PedBilancioSette] 
				WHERE [UID] = @UID");

        // The UID is bound as UniqueIdentifier, so the Guid goes to the server as a Guid and not
        // as text.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        return database.Execute(ref cmd) != 0;
    }
    /// <summary>
    /// Ottiene l'elemento solo dalla tabella PedBilancioSette
    /// </summary>
    /// <param name="uid">guid chiave primaria tabella</param>
    /// <returns>l'elemento trovato, oppure null</returns>
    protected dati_PedBilancioSette base_getItem(Guid uid)
    {
        // The same lookup base_Salva uses to choose between insert and update; a null result means
        // no row has this UID.
        SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioSette] 
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_PedBilancioSette f = null;
        // Only the first row is mapped; any further rows with the same UID are ignored.
        if (dt.Rows.Count > 0)
        {
            f = drToDataField(dt.Rows[0]);
        }
        return f;
    }
    /// <summary>
    /// Ottiene una lista dalla tabella PedBilancioSette
    /// </summary>
    /// <param name="codice">codice da cercare (ricerca esatta)</param>
    /// <returns>la lista dei dati che soddisfano la query</returns>
    protected List<dati_PedBilancioSette> base_getList(string codice)
    {
        // WHERE 1=1 lets the optional Codice filter be appended with AND without checking whether
        // a WHERE clause is already present.
        SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioSette] 
				WHERE 1=1 " );

		// null, "" and "-1" all mean no filter, so the whole table is returned; for example
		// base_getList("-1") lists every row.
		if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
		{
			// The code is bound as a parameter and must equal Codice. For example "12" does not
			// match "A12B".
			cmd.CommandText += " AND [PedBilancioSette].Codice = @codice";
			// Same VarChar(16) type and size as the Codice parameter on the insert and update.
			cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
			cmd.Parameters["codice"].Value = codice;
		}
        // The query has no ORDER BY, so the list follows whatever order the server returns.
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        List<dati_PedBilancioSette> ft = new List<dati_PedBilancioSette>();
        foreach (DataRow data in dt.Rows)
        {
            ft.Add(drToDataField(data));
        }
        // No matching rows give an empty list, never null.
        return ft;
    }
    /// <summary>
    /// Private and reached only through base_Salva, after IsValid passed and no row with item.uid
    /// was found; writes all 43 columns in one statement, 41 of them from parameters.
    /// </summary>
    private bool inserisci(dati_PedBilancioSette item)
    {
        // TIME_UPDATE and TIME_SINC are set by GETDATE(), the database server's clock, not the
        // client's; every other column comes from a parameter.
        SqlCommand cmd = new SqlCommand(@"insert into [PedBilancioSette] ([UID], [Codice], [DataComp], [AlimSpec], [Fluoro], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [Pressione], [EsamOb], [Sneller], [Cover], [Lang], [ElemRil], [SvilPsicMot], [SvilPsicMotNota], [AutoTrasp], [Annegamento], [Ustioni], [Casco], [VaccDate], [PromAlimSana], [IgieneOrale], [Fisica], [TV], [Conclusione], [ProblemiRilevanti], [Ricoveri], [RicoveriNota], [PrSoccorso], [PrSoccorsoNota], [Cons1], [Cons2], [TIME_UPDATE], [USER_UPDATE], [FumoCasa], [PrevIncidenti], [Spazzolino], [TempiTVPC], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @AlimSpec, @Fluoro, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @Pressione, @EsamOb, @Sneller, @Cover, @Lang, @ElemRil, @SvilPsicMot, @SvilPsicMotNota, @AutoTrasp, @Annegamento, @Ustioni, @Casco, @VaccDate, @PromAlimSana, @IgieneOrale, @Fisica, @TV, @Conclusione, @ProblemiRilevanti, @Ricoveri, @RicoveriNota, @PrSoccorso, @PrSoccorsoNota, @Cons1, @Cons2, GETDATE(), @USER_UPDATE, @FumoCasa, @PrevIncidenti, @Spazzolino, @TempiTVPC, GETDATE())");
		
		// Each parameter name must match a placeholder in the statement text; the types and sizes
		// here are repeated in modifica, so a change to a column length must be made in both
		// methods.
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Fluoro", SqlDbType.Int, 4);
		cmd.Parameters.Add("Peso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CircCranica", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
		cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
		cmd.Parameters.Add("Sneller", SqlDbType.Int, 4);
		cmd.Parameters.Add("Cover", SqlDbType.Int, 4);
		cmd.Parameters.Add("Lang", SqlDbType.Int, 4);
		cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
		cmd.Parameters.Add("Annegamento", SqlDbType.Int, 4);
		cmd.Parameters.Add("Ustioni", SqlDbType.Int, 4);
		cmd.Parameters.Add("Casco", SqlDbType.Int, 4);
		cmd.Parameters.Add("VaccDate", SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
		cmd.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
		cmd.Parameters.Add("Fisica", SqlDbType.Int, 4);
		cmd.Parameters.Add("TV", SqlDbType.Int, 4);
		cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
		cmd.Parameters.Add("ProblemiRilevanti", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("PrSoccorso", SqlDbType.Int, 4);
		cmd.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Cons1", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Cons2", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
		cmd.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
		cmd.Parameters.Add("Spazzolino", SqlDbType.Int, 4);
		cmd.Parameters.Add("TempiTVPC", SqlDbType.Int, 4);
		// Every value on the insert path goes through database.CheckNull with the same second
		// argument. The update path does so for its text values and the date only.
		cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec, "-1232356");
		cmd.Parameters["Fluoro"].Value = database.CheckNull(item.fluoro, "-1232356");
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters["Pressione"].Value = database.CheckNull(item.pressione, "-1232356");
		cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
		cmd.Parameters["Sneller"].Value = database.CheckNull(item.sneller, "-1232356");
		cmd.Parameters["Cover"].Value = database.CheckNull(item.cover, "-1232356");
		cmd.Parameters["Lang"].Value = database.CheckNull(item.lang, "-1232356");
		cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
		cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
		cmd.Parameters["Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356");
		cmd.Parameters["Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
		cmd.Parameters["Casco"].Value = database.CheckNull(item.casco, "-1232356");
		cmd.Parameters["VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356");
		cmd.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
		cmd.Parameters["IgieneOrale"].Value = database.CheckNull(item.igieneorale, "-1232356");
		cmd.Parameters["Fisica"].Value = database.CheckNull(item.fisica, "-1232356");
		cmd.Parameters["TV"].Value = database.CheckNull(item.tv, "-1232356");
		cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
		cmd.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
		cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
		cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		cmd.Parameters["PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356");
		cmd.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
		cmd.Parameters["Cons1"].Value = database.CheckNull(item.cons1, "-1232356");
		cmd.Parameters["Cons2"].Value = database.CheckNull(item.cons2, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin, not from the item, so the row records
		// whoever is logged in at save time.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
		cmd.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
		cmd.Parameters["Spazzolino"].Value = database.CheckNull(item.spazzolino, "-1232356");
		cmd.Parameters["TempiTVPC"].Value = database.CheckNull(item.tempitvpc, "-1232356");

        // The insert's outcome is reported as true when Execute returns nonzero; base_Salva passes
        // this result straight back.
        return database.Execute(ref cmd) != 0;
    }
    /// <summary>
    /// Private and reached only through base_Salva when a row with item.uid already exists; every
    /// data column is overwritten from the item, so an empty field on the item replaces the stored
    /// value, and TIME_UPDATE, USER_UPDATE and TIME_SINC are refreshed.
    /// </summary>
    private bool modifica(dati_PedBilancioSette item)
    {
        // UID is absent from the SET list; it only selects the row in the WHERE clause.
        SqlCommand cmd = new SqlCommand(@"update [PedBilancioSette] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [AlimSpec] = @AlimSpec, [Fluoro] = @Fluoro, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [Pressione] = @Pressione, [EsamOb] = @EsamOb, [Sneller] = @Sneller, [Cover] = @Cover, [Lang] = @Lang, [ElemRil] = @ElemRil, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [AutoTrasp] = @AutoTrasp, [Annegamento] = @Annegamento, [Ustioni] = @Ustioni, [Casco] = @Casco, [VaccDate] = @VaccDate, [PromAlimSana] = @PromAlimSana, [IgieneOrale] = @IgieneOrale, [Fisica] = @Fisica, [TV] = @TV, [Conclusione] = @Conclusione, [ProblemiRilevanti] = @ProblemiRilevanti, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, [PrSoccorso] = @PrSoccorso, [PrSoccorsoNota] = @PrSoccorsoNota, [Cons1] = @Cons1, [Cons2] = @Cons2, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [Spazzolino] = @Spazzolino, [TempiTVPC] = @TempiTVPC, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
		
		// Same parameter names, types and sizes as in inserisci, including UID, which here is used
		// only by the WHERE clause.
		cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
		cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
		cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
		cmd.Parameters.Add("AlimSpec", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Fluoro", SqlDbType.Int, 4);
		cmd.Parameters.Add("Peso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("CircCranica", SqlDbType.VarChar, 10);
		cmd.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
		cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
		cmd.Parameters.Add("Sneller", SqlDbType.Int, 4);
		cmd.Parameters.Add("Cover", SqlDbType.Int, 4);
		cmd.Parameters.Add("Lang", SqlDbType.Int, 4);
		cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
		cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
		cmd.Parameters.Add("Annegamento", SqlDbType.Int, 4);
		cmd.Parameters.Add("Ustioni", SqlDbType.Int, 4);
		cmd.Parameters.Add("Casco", SqlDbType.Int, 4);
		cmd.Parameters.Add("VaccDate", SqlDbType.Int, 4);
		cmd.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
		cmd.Parameters.Add("IgieneOrale", SqlDbType.Int, 4);
		cmd.Parameters.Add("Fisica", SqlDbType.Int, 4);
		cmd.Parameters.Add("TV", SqlDbType.Int, 4);
		cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
		cmd.Parameters.Add("ProblemiRilevanti", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
		cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("PrSoccorso", SqlDbType.Int, 4);
		cmd.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Cons1", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("Cons2", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		cmd.Parameters.Add("FumoCasa", SqlDbType.Int, 4);
		cmd.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4);
		cmd.Parameters.Add("Spazzolino", SqlDbType.Int, 4);
		cmd.Parameters.Add("TempiTVPC", SqlDbType.Int, 4);
		// Text values and the date go through CheckNull, so a null text field and an unset date
		// (DateTime.MinValue) are sent as NULL; the other values go in as they are.
		cmd.Parameters["UID"].Value = item.uid;
		cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
		cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
		cmd.Parameters["AlimSpec"].Value = database.CheckNull(item.alimspec, "-1232356");
		cmd.Parameters["Fluoro"].Value = item.fluoro;
		cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
		cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
		cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
		cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
		cmd.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356");
		cmd.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356");
		cmd.Parameters["Pressione"].Value = database.CheckNull(item.pressione, "-1232356");
		cmd.Parameters["EsamOb"].Value = item.esamob;
		cmd.Parameters["Sneller"].Value = item.sneller;
		cmd.Parameters["Cover"].Value = item.cover;
		cmd.Parameters["Lang"].Value = item.lang;
		cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
		cmd.Parameters["SvilPsicMot"].Value = item.svilpsicmot;
		cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
		cmd.Parameters["AutoTrasp"].Value = item.autotrasp;
		cmd.Parameters["Annegamento"].Value = item.annegamento;
		cmd.Parameters["Ustioni"].Value = item.ustioni;
		cmd.Parameters["Casco"].Value = item.casco;
		cmd.Parameters["VaccDate"].Value = item.vaccdate;
		cmd.Parameters["PromAlimSana"].Value = item.promalimsana;
		cmd.Parameters["IgieneOrale"].Value = item.igieneorale;
		cmd.Parameters["Fisica"].Value = item.fisica;
		cmd.Parameters["TV"].Value = item.tv;
		cmd.Parameters["Conclusione"].Value = item.conclusione;
		cmd.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
		cmd.Parameters["Ricoveri"].Value = item.ricoveri;
		cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		cmd.Parameters["PrSoccorso"].Value = item.prsoccorso;
		cmd.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
		cmd.Parameters["Cons1"].Value = database.CheckNull(item.cons1, "-1232356");
		cmd.Parameters["Cons2"].Value = database.CheckNull(item.cons2, "-1232356");
		// As on insert, the user code is taken from the current login, so an update records the
		// person saving, not the one who created the row.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
		cmd.Parameters["FumoCasa"].Value = item.fumocasa;
		cmd.Parameters["PrevIncidenti"].Value = item.previncidenti;
		cmd.Parameters["Spazzolino"].Value = item.spazzolino;
		cmd.Parameters["TempiTVPC"].Value = item.tempitvpc;

        // Returns false when Execute returns 0, for example if no row matched the UID given to the
        // WHERE clause.
        return database.Execute(ref cmd) != 0;
    }
    /// <summary>
    /// Builds a dati_PedBilancioSette from a row that must carry every column named here, which
    /// select * provides; a missing column makes the DataRow indexer throw. NULL handling differs
    /// by type: text columns go through ToString, and DBNull.ToString returns an empty string, so a
    /// NULL note reads back as "", while the Guid, date and int columns are assigned only when not
    /// NULL.
    /// </summary>
    private dati_PedBilancioSette drToDataField(DataRow dr)
    {
        dati_PedBilancioSette item=new dati_PedBilancioSette();
        if (dr["UID"] != DBNull.Value)
        {
            // The UID is turned into text and parsed back with Guid.Parse rather than cast.
            item.uid = Guid.Parse(dr["UID"].ToString());
        }
        // TIME_UPDATE, USER_UPDATE and TIME_SINC come back from select * but are never copied into
        // the item.
        item.codice = dr["Codice"].ToString();
        if (dr["DataComp"] != DBNull.Value)
        {
            item.datacomp = Convert.ToDateTime(dr["DataComp"]);
        }
        item.alimspec = dr["AlimSpec"].ToString();
        if (dr["Fluoro"] != DBNull.Value)
        {
            // Convert.ToInt32 accepts any numeric column type; a NULL Fluoro leaves fluoro
            // unassigned, which base_IsValid rejects on the next save if it is 0.
            item.fluoro = Convert.ToInt32(dr["Fluoro"]);
        }
        item.peso = dr["Peso"].ToString();
        item.percpeso = dr["PercPeso"].ToString();
        item.lunghezza = dr["Lunghezza"].ToString();
        item.perclunghezza = dr["PercLunghezza"].ToString();
        item.circcranica = dr["CircCranica"].ToString();
        item.perccirccranica = dr["PercCircCranica"].ToString();
        item.pressione = dr["Pressione"].ToString();
        if (dr["EsamOb"] != DBNull.Value)
        {
            item.esamob = Convert.ToInt32(dr["EsamOb"]);
        }
        if (dr["Sneller"] != DBNull.Value)
        {
            item.sneller = Convert.ToInt32(dr["Sneller"]);
        }
        if (dr["Cover"] != DBNull.Value)
        {
            item.cover = Convert.ToInt32(dr["Cover"]);
        }
        if (dr["Lang"] != DBNull.Value)
        {
            item.lang = Convert.ToInt32(dr["Lang"]);
        }
        item.elemril = dr["ElemRil"].ToString();
        if (dr["SvilPsicMot"] != DBNull.Value)
        {
            item.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]);
        }
        item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
        if (dr["AutoTrasp"] != DBNull.Value)
        {
            item.autotrasp = Convert.ToInt32(dr["AutoTrasp"]);
        }
        if (dr["Annegamento"] != DBNull.Value)
        {
            item.annegamento = Convert.ToInt32(dr["Annegamento"]);
        }
        if (dr["Ustioni"] != DBNull.Value)
        {
            item.ustioni = Convert.ToInt32(dr["Ustioni"]);
        }
        if (dr["Casco"] != DBNull.Value)
        {
            item.casco = Convert.ToInt32(dr["Casco"]);
        }
        if (dr["VaccDate"] != DBNull.Value)
        {
            item.vaccdate = Convert.ToInt32(dr["VaccDate"]);
        }
        if (dr["PromAlimSana"] != DBNull.Value)
        {
            item.promalimsana = Convert.ToInt32(dr["PromAlimSana"]);
        }
        if (dr["IgieneOrale"] != DBNull.Value)
        {
            item.igieneorale = Convert.ToInt32(dr["IgieneOrale"]);
        }
        if (dr["Fisica"] != DBNull.Value)
        {
            item.fisica = Convert.ToInt32(dr["Fisica"]);
        }
        if (dr["TV"] != DBNull.Value)
        {
            item.tv = Convert.ToInt32(dr["TV"]);
        }
        if (dr["Conclusione"] != DBNull.Value)
        {
            item.conclusione = Convert.ToInt32(dr["Conclusione"]);
        }
        // A NULL ProblemiRilevanti becomes "", so saving a loaded item without editing it writes
        // an empty string where NULL used to be, unless CheckNull maps "" back.
        item.problemirilevanti = dr["ProblemiRilevanti"].ToString();
        if (dr["Ricoveri"] != DBNull.Value)
        {
            item.ricoveri = Convert.ToInt32(dr["Ricoveri"]);
        }
        item.ricoverinota = dr["RicoveriNota"].ToString();
        if (dr["PrSoccorso"] != DBNull.Value)
        {
            item.prsoccorso = Convert.ToInt32(dr["PrSoccorso"]);
        }
        item.prsoccorsonota = dr["PrSoccorsoNota"].ToString();
        item.cons1 = dr["Cons1"].ToString();
        item.cons2 = dr["Cons2"].ToString();
        if (dr["FumoCasa"] != DBNull.Value)
        {
            item.fumocasa = Convert.ToInt32(dr["FumoCasa"]);
        }
        if (dr["PrevIncidenti"] != DBNull.Value)
        {
            item.previncidenti = Convert.ToInt32(dr["PrevIncidenti"]);
        }
        if (dr["Spazzolino"] != DBNull.Value)
        {
            item.spazzolino = Convert.ToInt32(dr["Spazzolino"]);
        }
        if (dr["TempiTVPC"] != DBNull.Value)
        {
            item.tempitvpc = Convert.ToInt32(dr["TempiTVPC"]);
        }

        // Each column not assigned above keeps the value that a new dati_PedBilancioSette has.
        return item;
    }
    /// <summary>
    /// The write entry point for derived classes: returns false without touching the database when
    /// the item's IsValid fails, otherwise the result of the insert or update.
    /// </summary>
    protected bool base_Salva(dati_PedBilancioSette item)
    {
        if (!item.IsValid())
        {
            return false;
        }
        // Decides with a fresh select on item.uid: a new item with an unused Guid finds nothing
        // and is inserted, while an item loaded by base_getItem finds its row and is updated. The
        // select and the write are separate commands.
        if (this.base_getItem(item.uid) == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }

    }
}
