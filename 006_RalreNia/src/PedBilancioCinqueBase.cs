/*
 * Reads and writes rows of the PedBilancioCinque SQL table as dati_PedBilancioCinque objects,
 * through protected methods for a derived class. Each method builds a SqlCommand with typed
 * parameters and passes it by reference to the database helper, which either executes it or
 * returns a DataTable. Rows become objects only through drToDataField, which both base_getItem and
 * base_getList use. Writing goes through base_Salva. It checks item.IsValid(), looks the UID up
 * with base_getItem, and then calls the private inserisci for an unknown UID or modifica for a
 * known one.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Abstract, so these members are reached only through a derived class that exposes them.
/// </summary>
public abstract class PedBilancioCinqueBase
{
	/// <summary>
	/// Deletes the row whose UID matches and returns true when database.Execute returns a nonzero
	/// value. A UID with no matching row gives false.
	/// </summary>
	protected bool base_elimina(Guid uid)
	{
        SqlCommand cmd = new SqlCommand(@"delete from [PedBilancioCinque] 
				WHERE [UID] = @UID");        
        
        // Size 16 is the byte length of a Guid. The UID is bound as a parameter, so it is never
        // pasted into the SQL text.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);        
		cmd.Parameters["UID"].Value = uid;

        return (database.Execute(ref cmd) != 0);
    }

    /// <summary>
    /// Returns the row with the given UID, mapped by drToDataField, or null when no row matches.
    /// base_Salva relies on that null to choose between insert and update.
    /// </summary>
    protected dati_PedBilancioCinque base_getItem(Guid uid)
	{
		SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioCinque] 
				WHERE [UID] = @UID");        
        
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        
		cmd.Parameters["UID"].Value = uid;

        DataTable dt = database.getDataTableFromCmd(ref cmd);

        dati_PedBilancioCinque item = null;
        // Only the first row is mapped. Any further rows with the same UID are ignored, and an
        // empty table leaves item null.
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }

    /// <summary>
    /// Returns every row, or only the rows with the given Codice, each mapped by drToDataField. An
    /// empty result gives an empty list, not null.
    /// </summary>
    protected List<dati_PedBilancioCinque> base_getList(string codice)
	{        
        // The always-true WHERE 1=1 lets the optional filter below be appended with a plain AND
        // whether or not it is used.
        SqlCommand cmd = new SqlCommand(@"select * from [PedBilancioCinque] 
				WHERE 1=1 ");                
        // Null, an empty string and "-1" all mean no filter. Both base_getList(null) and
        // base_getList("-1") return the whole table.
        if (codice != null && (codice.ToString() != "" && codice.ToString() != "-1"))
        {           
            // This is an exact match, so "12" does not return records coded "A123" or "1200". The
            // value is passed as a parameter.
            cmd.CommandText = cmd.CommandText + " AND [PedBilancioCinque].Codice = @codice";
            // The VarChar length of 16 matches the Codice parameter declared in inserisci and
            // modifica.
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);            
			cmd.Parameters["codice"].Value = codice;
        }        
        DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_PedBilancioCinque> lista = new List<dati_PedBilancioCinque>();

        foreach (DataRow dr in dt.Rows)
        {
            lista.Add(drToDataField(dr));
        }

        return lista;
    }

    /// <summary>
    /// Private insert, called in this class only by base_Salva after base_getItem found no row with
    /// item.uid. Returns true when database.Execute returns a nonzero value.
    /// </summary>
    bool inserisci(dati_PedBilancioCinque item)
    {
        // TIME_UPDATE and TIME_SINC are not parameters. The server's GETDATE() fills both with the
        // server clock at insert time, whatever the client's clock says.
        SqlCommand cmd = new SqlCommand(@"insert into [PedBilancioCinque] ([UID], [Codice], [DataComp], [AlimSpec], [Fluoro], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [EsamOb], [ElemRil], [SvilPsicMot], [SvilPsicMotNota], [Parole], [Comandi], [ComandiNota], [AutoTrasp], [PromAllSeno], [Annegamento], [Ustioni], [VaccDate], [PromAlimSana], [IgieneOrale], [Conclusione], [ProblemiRilevanti], [Ricoveri], [RicoveriNota], [PrSoccorso], [PrSoccorsoNota], [Cons1], [Cons2], [TIME_UPDATE], [USER_UPDATE], [FumoCasa], [PrevIncidenti], [FavoleAltaVoce], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @AlimSpec, @Fluoro, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @EsamOb, @ElemRil, @SvilPsicMot, @SvilPsicMotNota, @Parole, @Comandi, @ComandiNota, @AutoTrasp, @PromAllSeno, @Annegamento, @Ustioni, @VaccDate, @PromAlimSana, @IgieneOrale, @Conclusione, @ProblemiRilevanti, @Ricoveri, @RicoveriNota, @PrSoccorso, @PrSoccorsoNota, @Cons1, @Cons2, GETDATE(), @USER_UPDATE, @FumoCasa, @PrevIncidenti, @FavoleAltaVoce, GETDATE())");
        
        // Sizes follow the column types: 16 for the Guid, 4 for each Int, and VarChar lengths of
        // 6, 10, 16 or 255 for text. The same list is repeated in modifica. A new column must
        // therefore be added to the SQL of both commands, both parameter lists, both value blocks
        // and drToDataField.
        cmd.Parameters.Add("UID",SqlDbType.UniqueIdentifier,16);
cmd.Parameters.Add("Codice",SqlDbType.VarChar,16);
cmd.Parameters.Add("DataComp",SqlDbType.DateTime,16);
cmd.Parameters.Add("AlimSpec",SqlDbType.VarChar,255);
cmd.Parameters.Add("Fluoro",SqlDbType.Int,4);
cmd.Parameters.Add("Peso",SqlDbType.VarChar,6);
cmd.Parameters.Add("PercPeso",SqlDbType.VarChar,6);
cmd.Parameters.Add("Lunghezza",SqlDbType.VarChar,10);
cmd.Parameters.Add("PercLunghezza",SqlDbType.VarChar,6);
cmd.Parameters.Add("CircCranica",SqlDbType.VarChar,10);
cmd.Parameters.Add("PercCircCranica",SqlDbType.VarChar,6);
cmd.Parameters.Add("EsamOb",SqlDbType.Int,4);
cmd.Parameters.Add("ElemRil",SqlDbType.VarChar,255);
cmd.Parameters.Add("SvilPsicMot",SqlDbType.Int,4);
cmd.Parameters.Add("SvilPsicMotNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("Parole",SqlDbType.Int,4);
cmd.Parameters.Add("Comandi",SqlDbType.Int,4);
cmd.Parameters.Add("ComandiNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("AutoTrasp",SqlDbType.Int,4);
cmd.Parameters.Add("PromAllSeno",SqlDbType.Int,4);
cmd.Parameters.Add("Annegamento",SqlDbType.Int,4);
cmd.Parameters.Add("Ustioni",SqlDbType.Int,4);
cmd.Parameters.Add("VaccDate",SqlDbType.Int,4);
cmd.Parameters.Add("PromAlimSana",SqlDbType.Int,4);
cmd.Parameters.Add("IgieneOrale",SqlDbType.Int,4);
cmd.Parameters.Add("Conclusione",SqlDbType.Int,4);
cmd.Parameters.Add("ProblemiRilevanti",SqlDbType.VarChar,255);
cmd.Parameters.Add("Ricoveri",SqlDbType.Int,4);
cmd.Parameters.Add("RicoveriNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("PrSoccorso",SqlDbType.Int,4);
cmd.Parameters.Add("PrSoccorsoNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("Cons1",SqlDbType.VarChar,255);
cmd.Parameters.Add("Cons2",SqlDbType.VarChar,255);
cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar,6);
cmd.Parameters.Add("FumoCasa",SqlDbType.Int,4);
cmd.Parameters.Add("PrevIncidenti",SqlDbType.Int,4);
cmd.Parameters.Add("FavoleAltaVoce",SqlDbType.Int,4);        
        
        // Every value except USER_UPDATE passes through database.CheckNull with the same second
        // argument. How a missing value is stored is decided inside CheckNull, not here.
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
cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
cmd.Parameters["Parole"].Value = database.CheckNull(item.parole, "-1232356");
cmd.Parameters["Comandi"].Value = database.CheckNull(item.comandi, "-1232356");
cmd.Parameters["ComandiNota"].Value = database.CheckNull(item.comandinota, "-1232356");
cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
cmd.Parameters["PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356");
cmd.Parameters["Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356");
cmd.Parameters["Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
cmd.Parameters["VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356");
cmd.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
cmd.Parameters["IgieneOrale"].Value = database.CheckNull(item.igieneorale, "-1232356");
cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
cmd.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
cmd.Parameters["PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356");
cmd.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
cmd.Parameters["Cons1"].Value = database.CheckNull(item.cons1, "-1232356");
cmd.Parameters["Cons2"].Value = database.CheckNull(item.cons2, "-1232356");
// USER_UPDATE is taken from Global.CodiceMedicoLogin, not from item. The stored user is whatever
// that holds when the save runs, and it must fit the 6-character VarChar.
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
cmd.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
cmd.Parameters["FavoleAltaVoce"].Value = database.CheckNull(item.favolealtavoce, "-1232356");        
        
        return (database.Execute(ref cmd)!=0);
    }

    /// <summary>
    /// Private update, called in this class only by base_Salva once base_getItem has found a row
    /// with item.uid. Every column except UID is overwritten, so any field left at its default on
    /// item replaces the stored value.
    /// </summary>
    bool modifica(dati_PedBilancioCinque item)
    {
        // UID appears only in the WHERE clause, so an update never changes a row's key.
        // TIME_UPDATE and TIME_SINC are both reset to the server time on every update.
        SqlCommand cmd = new SqlCommand(@"update [PedBilancioCinque] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [AlimSpec] = @AlimSpec, [Fluoro] = @Fluoro, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [EsamOb] = @EsamOb, [ElemRil] = @ElemRil, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [Parole] = @Parole, [Comandi] = @Comandi, [ComandiNota] = @ComandiNota, [AutoTrasp] = @AutoTrasp, [PromAllSeno] = @PromAllSeno, [Annegamento] = @Annegamento, [Ustioni] = @Ustioni, [VaccDate] = @VaccDate, [PromAlimSana] = @PromAlimSana, [IgieneOrale] = @IgieneOrale, [Conclusione] = @Conclusione, [ProblemiRilevanti] = @ProblemiRilevanti, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, [PrSoccorso] = @PrSoccorso, [PrSoccorsoNota] = @PrSoccorsoNota, [Cons1] = @Cons1, [Cons2] = @Cons2, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [FavoleAltaVoce] = @FavoleAltaVoce, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");        
        
        cmd.Parameters.Add("UID",SqlDbType.UniqueIdentifier,16);
cmd.Parameters.Add("Codice",SqlDbType.VarChar,16);
cmd.Parameters.Add("DataComp",SqlDbType.DateTime,16);
cmd.Parameters.Add("AlimSpec",SqlDbType.VarChar,255);
cmd.Parameters.Add("Fluoro",SqlDbType.Int,4);
cmd.Parameters.Add("Peso",SqlDbType.VarChar,6);
cmd.Parameters.Add("PercPeso",SqlDbType.VarChar,6);
cmd.Parameters.Add("Lunghezza",SqlDbType.VarChar,10);
cmd.Parameters.Add("PercLunghezza",SqlDbType.VarChar,6);
cmd.Parameters.Add("CircCranica",SqlDbType.VarChar,10);
cmd.Parameters.Add("PercCircCranica",SqlDbType.VarChar,6);
cmd.Parameters.Add("EsamOb",SqlDbType.Int,4);
cmd.Parameters.Add("ElemRil",SqlDbType.VarChar,255);
cmd.Parameters.Add("SvilPsicMot",SqlDbType.Int,4);
cmd.Parameters.Add("SvilPsicMotNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("Parole",SqlDbType.Int,4);
cmd.Parameters.Add("Comandi",SqlDbType.Int,4);
cmd.Parameters.Add("ComandiNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("AutoTrasp",SqlDbType.Int,4);
cmd.Parameters.Add("PromAllSeno",SqlDbType.Int,4);
cmd.Parameters.Add("Annegamento",SqlDbType.Int,4);
cmd.Parameters.Add("Ustioni",SqlDbType.Int,4);
cmd.Parameters.Add("VaccDate",SqlDbType.Int,4);
cmd.Parameters.Add("PromAlimSana",SqlDbType.Int,4);
cmd.Parameters.Add("IgieneOrale",SqlDbType.Int,4);
cmd.Parameters.Add("Conclusione",SqlDbType.Int,4);
cmd.Parameters.Add("ProblemiRilevanti",SqlDbType.VarChar,255);
cmd.Parameters.Add("Ricoveri",SqlDbType.Int,4);
cmd.Parameters.Add("RicoveriNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("PrSoccorso",SqlDbType.Int,4);
cmd.Parameters.Add("PrSoccorsoNota",SqlDbType.VarChar,255);
cmd.Parameters.Add("Cons1",SqlDbType.VarChar,255);
cmd.Parameters.Add("Cons2",SqlDbType.VarChar,255);
cmd.Parameters.Add("USER_UPDATE",SqlDbType.VarChar,6);
cmd.Parameters.Add("FumoCasa",SqlDbType.Int,4);
cmd.Parameters.Add("PrevIncidenti",SqlDbType.Int,4);
cmd.Parameters.Add("FavoleAltaVoce",SqlDbType.Int,4);
        
        // Here the UID value only selects the row to change; it is not written.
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
cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
cmd.Parameters["Parole"].Value = database.CheckNull(item.parole, "-1232356");
cmd.Parameters["Comandi"].Value = database.CheckNull(item.comandi, "-1232356");
cmd.Parameters["ComandiNota"].Value = database.CheckNull(item.comandinota, "-1232356");
cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
cmd.Parameters["PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356");
cmd.Parameters["Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356");
cmd.Parameters["Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
cmd.Parameters["VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356");
cmd.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
cmd.Parameters["IgieneOrale"].Value = database.CheckNull(item.igieneorale, "-1232356");
cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
cmd.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356");
cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
cmd.Parameters["PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356");
cmd.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356");
cmd.Parameters["Cons1"].Value = database.CheckNull(item.cons1, "-1232356");
cmd.Parameters["Cons2"].Value = database.CheckNull(item.cons2, "-1232356");
cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
cmd.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356");
cmd.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356");
cmd.Parameters["FavoleAltaVoce"].Value = database.CheckNull(item.favolealtavoce, "-1232356");
        

        return (database.Execute(ref cmd)!=0);
    }

    /// <summary>
    /// Maps one DataRow to a new dati_PedBilancioCinque by column name. Text columns use ToString,
    /// so a DBNull becomes an empty string. UID, DataComp and the int columns are checked for
    /// DBNull first and keep the value a new object starts with when they are null. For the int
    /// auto-properties in dati_PedBilancioCinqueBase, that value is 0.
    /// </summary>
    dati_PedBilancioCinque drToDataField(DataRow dr)
    {
        dati_PedBilancioCinque item = new dati_PedBilancioCinque();
        // UID goes through its string form and Guid.Parse, which throws FormatException on text
        // that is not a Guid.
        if (dr["UID"] != System.DBNull.Value) { item.uid = Guid.Parse(dr["UID"].ToString()); }
item.codice = dr["Codice"].ToString();
// Convert.ToDateTime and Convert.ToInt32 throw on values they cannot convert; the DBNull checks
// only skip nulls. The same pattern covers every int column down to FavoleAltaVoce.
if (dr["DataComp"] != System.DBNull.Value) { item.datacomp = Convert.ToDateTime(dr["DataComp"]); }
item.alimspec = dr["AlimSpec"].ToString();
if (dr["Fluoro"] != System.DBNull.Value) { item.fluoro = Convert.ToInt32(dr["Fluoro"]); }
item.peso = dr["Peso"].ToString();
item.percpeso = dr["PercPeso"].ToString();
item.lunghezza = dr["Lunghezza"].ToString();
item.perclunghezza = dr["PercLunghezza"].ToString();
item.circcranica = dr["CircCranica"].ToString();
item.perccirccranica = dr["PercCircCranica"].ToString();
if (dr["EsamOb"] != System.DBNull.Value) { item.esamob = Convert.ToInt32(dr["EsamOb"]); }
item.elemril = dr["ElemRil"].ToString();
if (dr["SvilPsicMot"] != System.DBNull.Value) { item.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]); }
item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
if (dr["Parole"] != System.DBNull.Value) { item.parole = Convert.ToInt32(dr["Parole"]); }
if (dr["Comandi"] != System.DBNull.Value) { item.comandi = Convert.ToInt32(dr["Comandi"]); }
item.comandinota = dr["ComandiNota"].ToString();
if (dr["AutoTrasp"] != System.DBNull.Value) { item.autotrasp = Convert.ToInt32(dr["AutoTrasp"]); }
if (dr["PromAllSeno"] != System.DBNull.Value) { item.promallseno = Convert.ToInt32(dr["PromAllSeno"]); }
if (dr["Annegamento"] != System.DBNull.Value) { item.annegamento = Convert.ToInt32(dr["Annegamento"]); }
if (dr["Ustioni"] != System.DBNull.Value) { item.ustioni = Convert.ToInt32(dr["Ustioni"]); }
if (dr["VaccDate"] != System.DBNull.Value) { item.vaccdate = Convert.ToInt32(dr["VaccDate"]); }
if (dr["PromAlimSana"] != System.DBNull.Value) { item.promalimsana = Convert.ToInt32(dr["PromAlimSana"]); }
if (dr["IgieneOrale"] != System.DBNull.Value) { item.igieneorale = Convert.ToInt32(dr["IgieneOrale"]); }
if (dr["Conclusione"] != System.DBNull.Value) { item.conclusione = Convert.ToInt32(dr["Conclusione"]); }
item.problemirilevanti = dr["ProblemiRilevanti"].ToString();
if (dr["Ricoveri"] != System.DBNull.Value) { item.ricoveri = Convert.ToInt32(dr["Ricoveri"]); }
item.ricoverinota = dr["RicoveriNota"].ToString();
if (dr["PrSoccorso"] != System.DBNull.Value) { item.prsoccorso = Convert.ToInt32(dr["PrSoccorso"]); }
item.prsoccorsonota = dr["PrSoccorsoNota"].ToString();
item.cons1 = dr["Cons1"].ToString();
item.cons2 = dr["Cons2"].ToString();
if (dr["FumoCasa"] != System.DBNull.Value) { item.fumocasa = Convert.ToInt32(dr["FumoCasa"]); }
if (dr["PrevIncidenti"] != System.DBNull.Value) { item.previncidenti = Convert.ToInt32(dr["PrevIncidenti"]); }
if (dr["FavoleAltaVoce"] != System.DBNull.Value) { item.favolealtavoce = Convert.ToInt32(dr["FavoleAltaVoce"]); }
        return item;
    }
    
    /// <summary>
    /// Returns false without any database call when item.IsValid() is false. Otherwise it returns
    /// the result of inserisci or modifica.
    /// </summary>
    protected bool base_Salva(dati_PedBilancioCinque item)
    {
    	if (!item.IsValid()) { return false; }
    
        // For example, an item with a newly generated UID finds no row and is inserted. Saving
        // that same item again finds the row and updates it in place.
        if (base_getItem(item.uid) == null)
        {
            return inserisci(item);
        }
        else
        {
            return modifica(item);
        }
    }
}
