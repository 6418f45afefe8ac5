/*
 * Reads, writes and deletes rows of the PedBilancioOtto table through parameterized SqlCommand
 * objects handed to the database helper. Rows come back as DataTables, and drToDataField turns
 * each DataRow into a dati_PedBilancioOtto, which base_getItem and base_getList return. base_Salva
 * is the single write entry point: it checks item.IsValid, then looks the UID up with base_getItem
 * and calls inserisci when no row exists or modifica when one does. Both writers stamp TIME_UPDATE
 * and TIME_SINC with the server's GETDATE() and take USER_UPDATE from Global.CodiceMedicoLogin
 * rather than from the item.
 */
using System;
using System.Data.SqlClient;
using System.Collections.Generic;
using System.Data;
using System.Linq;

/// <summary>
/// Abstract, so its protected base_ methods are reachable only from a derived class. It holds no
/// fields: each call builds its own SqlCommand, so calls share no state and can run in any order.
/// </summary>
public abstract class PedBilancioOttoBase
{
	/// <summary>
	/// Deletes the row whose UID matches. It returns true when database.Execute gives back anything
	/// but 0 and false on 0; inserisci and modifica use the same test to decide success.
	/// </summary>
	protected bool base_elimina(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"delete from [PedBilancioOtto] 
				WHERE [UID] = @UID");
        // The parameter is named without '@' here, and SqlClient still matches it to @UID in the
        // command text; the other methods use the same naming style.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
                cmd.Parameters["UID"].Value = uid;
            
        return database.Execute(ref cmd) != 0;
    }
	
	/// <summary>
	/// Returns the row with the given UID mapped through drToDataField, or null when the query
	/// finds none. base_Salva relies on that null to choose between insert and update.
	/// </summary>
	protected dati_PedBilancioOtto base_getItem(Guid uid)
    {
        SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioOtto] 
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
                cmd.Parameters["UID"].Value = uid;
            
        // Only the Rows count of the returned table is tested, so zero rows leaves item at null.
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        dati_PedBilancioOtto item = null;
        // select * returns every column, which drToDataField needs because it reads each one by
        // name. Any row after the first is ignored.
        if(dt.Rows.Count > 0) { 
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }
	
	/// <summary>
	/// Returns every row when codice is null, empty or "-1", and otherwise only the rows whose
	/// Codice equals it. An empty result gives an empty list, never null.
	/// </summary>
	protected List<dati_PedBilancioOtto> base_getList(string codice)
    {
        // WHERE 1=1 lets optional filters be appended as " AND ..." without tracking whether a
        // condition was already written.
        SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioOtto] 
				WHERE 1=1 ");
                // Example: codice "-1" skips this block, so the query stays "WHERE 1=1" and the
                // list holds the whole table. codice "A12" adds the filter and binds "A12" to
                // @codice.
                if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
                {
                    // The code must equal Codice, so "123" finds neither "A1234" nor "1230".
                    cmd.CommandText += " AND [PedBilancioOtto].Codice = @codice";
                    cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
                    cmd.Parameters["codice"].Value = codice;
                }
            
        // Each row becomes its own dati_PedBilancioOtto through drToDataField, in the order the
        // rows arrive. The query has no ORDER BY, so that order is whatever the server returns.
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        var list = new List<dati_PedBilancioOtto>();
        foreach (DataRow dr in dt.Rows)
        {
            list.Add(drToDataField(dr));
        }
        return list;
    }
	
	/// <summary>
	/// Builds an INSERT that covers every column. The column list and the VALUES list are matched
	/// by position, so a new column needs an entry at the same place in both lists, plus a
	/// parameter below with the same name.
	/// </summary>
	private bool inserisci(dati_PedBilancioOtto item)
    {
        SqlCommand cmd = new
            SqlCommand(@"insert into [PedBilancioOtto] ([UID], [Codice], [DataComp], [AlimSpec], [Fluoro], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [Pressione], [EsamOb], [Sneller], [Cover], [Lang], [ElemRil], [SvilPsicMot], [SvilPsicMotNota], [AutoTrasp], [Annegamento], [Ustioni], [Casco], [VaccDate], [PromAlimSana], [IgieneOrale], [Fisica], [TV], [Conclusione], [ProblemiRilevanti], [Ricoveri], [RicoveriNota], [PrSoccorso], [PrSoccorsoNota], [Cons1], [Cons2], [TIME_UPDATE], [USER_UPDATE], [FumoCasa], [PrevIncidenti], [Spazzolino], [TempiTVPC], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @AlimSpec, @Fluoro, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @Pressione, @EsamOb, @Sneller, @Cover, @Lang, @ElemRil, @SvilPsicMot, @SvilPsicMotNota, @AutoTrasp, @Annegamento, @Ustioni, @Casco, @VaccDate, @PromAlimSana, @IgieneOrale, @Fisica, @TV, @Conclusione, @ProblemiRilevanti, @Ricoveri, @RicoveriNota, @PrSoccorso, @PrSoccorsoNota, @Cons1, @Cons2, GETDATE(), @USER_UPDATE, @FumoCasa, @PrevIncidenti, @Spazzolino, @TempiTVPC, GETDATE())");
        // Parameters are declared first and given values afterwards by name through
        // cmd.Parameters[...]. Each name must match its @ placeholder, and a name missing from
        // these Add calls makes the later lookup fail.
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
                // Every value except USER_UPDATE goes through database.CheckNull with the same
                // second argument before it reaches its parameter. That includes UID and the int
                // fields, which modifica assigns directly.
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
                // USER_UPDATE comes from Global.CodiceMedicoLogin and never from the item, so
                // whatever the caller put in the item has no effect on this column.
                cmd.Parameters["USER_UPDATE"].Value =  Global.CodiceMedicoLogin;
                cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
                cmd.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
                cmd.Parameters["Spazzolino"].Value = database.CheckNull(item.spazzolino, "-1232356");
                cmd.Parameters["TempiTVPC"].Value = database.CheckNull(item.tempitvpc, "-1232356");
		// TIME_UPDATE and TIME_SINC have no parameters. The INSERT text fills them with GETDATE(),
		// so both take the database server's clock at the same statement.
		return database.Execute(ref cmd) != 0;
    }
	
	/// <summary>
	/// Overwrites every column of the row matched by UID from the item, including fields that hold
	/// empty strings or 0. UID appears only in the WHERE clause, so it selects the row and is never
	/// rewritten.
	/// </summary>
	private bool modifica(dati_PedBilancioOtto item)
    {
        SqlCommand cmd = new SqlCommand(
        @"update [PedBilancioOtto] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [AlimSpec] = @AlimSpec, [Fluoro] = @Fluoro, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [Pressione] = @Pressione, [EsamOb] = @EsamOb, [Sneller] = @Sneller, [Cover] = @Cover, [Lang] = @Lang, [ElemRil] = @ElemRil, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [AutoTrasp] = @AutoTrasp, [Annegamento] = @Annegamento, [Ustioni] = @Ustioni, [Casco] = @Casco, [VaccDate] = @VaccDate, [PromAlimSana] = @PromAlimSana, [IgieneOrale] = @IgieneOrale, [Fisica] = @Fisica, [TV] = @TV, [Conclusione] = @Conclusione, [ProblemiRilevanti] = @ProblemiRilevanti, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, [PrSoccorso] = @PrSoccorso, [PrSoccorsoNota] = @PrSoccorsoNota, [Cons1] = @Cons1, [Cons2] = @Cons2, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [Spazzolino] = @Spazzolino, [TempiTVPC] = @TempiTVPC, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

            // This is the same parameter list as in inserisci. Both lists must stay in step with
            // the column names in both SQL texts when a column is added or renamed.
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
                // UID and the int fields below are assigned directly. The string fields and
                // DataComp go through database.CheckNull, whereas inserisci passes every field
                // through it.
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
                // As in inserisci, the editing user is taken from Global.CodiceMedicoLogin, so an
                // update records the current login and not the user who inserted the row.
                cmd.Parameters["USER_UPDATE"].Value =  Global.CodiceMedicoLogin;
                cmd.Parameters["FumoCasa"].Value = item.fumocasa;
                cmd.Parameters["PrevIncidenti"].Value = item.previncidenti;
                cmd.Parameters["Spazzolino"].Value = item.spazzolino;
                cmd.Parameters["TempiTVPC"].Value = item.tempitvpc;
		
		// As in inserisci, this returns true only for a nonzero result from database.Execute.
		return database.Execute(ref cmd) != 0;
    }
	
	/// <summary>
	/// Maps one DataRow onto a new dati_PedBilancioOtto by column name, so the row must carry every
	/// column read here. A name missing from the row makes the DataRow indexer throw.
	/// </summary>
	private dati_PedBilancioOtto drToDataField(DataRow dr)
    {
        dati_PedBilancioOtto item = new dati_PedBilancioOtto();
            // Value-type columns are copied only when they are not DBNull. A NULL leaves the
            // property as the freshly built object holds it, so for example uid stays at whatever
            // the new object had.
            if (dr["UID"] != DBNull.Value)
			{
				// UID goes through its string form and Guid.Parse, which accepts the text form of
				// a uniqueidentifier value.
				item.uid = Guid.Parse(dr["UID"].ToString());
            }
			// String columns are read without a DBNull test. DBNull.ToString() returns an empty
			// string, so a NULL Codice becomes "" and base_IsValid then rejects the item.
			item.codice = dr["Codice"].ToString();
            if (dr["DataComp"] != DBNull.Value)
			{
				// A NULL DataComp skips this branch, so datacomp is left unset rather than failing
				// the conversion.
				item.datacomp = Convert.ToDateTime(dr["DataComp"]);
            }
			item.alimspec = dr["AlimSpec"].ToString();
            if (dr["Fluoro"] != DBNull.Value)
			{
				item.fluoro = Convert.ToInt32(dr["Fluoro"]);
            }
			item.peso = dr["Peso"].ToString();
			item.percpeso = dr["PercPeso"].ToString();
			item.lunghezza = dr["Lunghezza"].ToString();
			item.perclunghezza = dr["PercLunghezza"].ToString();
			item.circcranica = dr["CircCranica"].ToString();
			item.perccirccranica = dr["PercCircCranica"].ToString();
			item.pressione = dr["Pressione"].ToString();
            // A NULL in any of these int columns leaves the property unset. base_IsValid rejects 0
            // for most of them, but not for Sneller, Cover or Lang, so such a record cannot pass
            // that check until the field is set.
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
            // TIME_UPDATE, USER_UPDATE and TIME_SINC are present in the row because of select *,
            // but they are not copied to the item.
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
		// The result is always a new object and never null. base_getItem and base_getList return
		// it exactly as built here.
		return item;
    }
	
	/// <summary>
	/// Returns false without touching the database when item.IsValid() fails. Otherwise it costs
	/// one SELECT plus one write, and it returns that write's result.
	/// </summary>
	protected bool base_Salva(dati_PedBilancioOtto item)
    {
        if (!item.IsValid())
            return false;
        else if(base_getItem(item.uid) == null)
            return inserisci(item); 
        else
            return modifica(item);
    }
	
}
