/*
 * Reads and writes rows of the PedBilancioTre table by building SqlCommand objects and running
 * them through the shared database helper, mapping each row to a dati_PedBilancioTre object and
 * back. Lookups by UID and by Codice both pass their rows through drToDataField. base_Salva
 * validates an object, asks base_getItem whether its UID is already stored, and then calls either
 * inserisci or modifica. The insert and the update bind the same named parameters, and both stamp
 * TIME_UPDATE and TIME_SINC with the server clock and USER_UPDATE with Global.CodiceMedicoLogin.
 * Subclasses reach this logic only through the protected base_ methods, since the write methods
 * and the row mapping are private.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Collections.Generic;

/// <summary>
/// Declares no fields, so each method builds its own command and calls share no state here beyond
/// what database and Global keep.
/// </summary>
public abstract class PedBilancioTreBase 
{
    /// <summary>
    /// Deletes the row whose UID matches and returns true when database.Execute gives back a
    /// nonzero value. Nothing is checked first, so an unknown UID reaches the database just like a
    /// known one.
    /// </summary>
    protected bool base_elimina(Guid uid)
    {
		SqlCommand sqlComm = new SqlCommand(@"delete from [PedBilancioTre] 
				WHERE [UID] = @UID");

        // The parameter name has no @ prefix; SqlClient adds it when sending, so it binds to @UID
        // in the text. Every parameter in this class is named the same way.
        sqlComm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16); 
 
 
        sqlComm.Parameters["UID"].Value = uid; 
 
 
		return database.Execute(ref sqlComm) != 0;
    }
    /// <summary>
    /// Loads one row by UID and maps it with drToDataField, returning null when no row matches. If
    /// several rows came back, only the first would be used. base_Salva relies on the null result
    /// to choose between insert and update.
    /// </summary>
    protected dati_PedBilancioTre base_getItem(Guid uid)
    {
        SqlCommand sqlComm = new SqlCommand(@"select * from [PedBilancioTre] 
				WHERE [UID] = @UID"); 
		
        sqlComm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16); 
 
 
        sqlComm.Parameters["UID"].Value = uid; 
 
 
        DataTable dt = database.getDataTableFromCmd(ref sqlComm);
        dati_PedBilancioTre item=null;
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }
    /// <summary>
    /// Lists records whose Codice equals the given text. Null, empty or "-1" means no filter, and
    /// every row in the table is returned. When nothing matches, the result is an empty list, never
    /// null.
    /// </summary>
    protected List<dati_PedBilancioTre> base_getList(string codice)
    {
        // The always-true 1=1 lets the optional filter below be appended with a plain AND whether
        // or not it is added.
        SqlCommand sqlComm = new SqlCommand(@"select * from [PedBilancioTre] 
				WHERE 1=1 ");

		if (codice != null && codice.ToString() !="" && codice.ToString() != "-1")
		{
			// The search text stays a parameter. This is an exact match: "12" does not return codes
			// such as "312" or "1250".
			sqlComm.CommandText += " AND [PedBilancioTre].Codice = @codice"; 
			// Declared as VarChar of 16 characters, the same size Codice has in the insert and the
			// update.
			sqlComm.Parameters.Add("codice", SqlDbType.VarChar, 16); 
 
 
			sqlComm.Parameters["codice"].Value = codice; 
 
		}


        DataTable dt = database.getDataTableFromCmd(ref sqlComm);
		// Rows are added in the order the query returns them; with no ORDER BY, that order is left
		// to SQL Server.
		List<dati_PedBilancioTre> list = new List<dati_PedBilancioTre>();
		foreach (DataRow dr in dt.Rows)
		{
			list.Add(drToDataField(dr));
		}
        return list;
    }
    
    /// <summary>
    /// Inserts a new row from every mapped field of item, using item.uid as the key rather than
    /// generating one. It is reached only through base_Salva, after base_getItem found no row with
    /// that UID. Returns true when database.Execute gives back a nonzero value.
    /// </summary>
    private bool inserisci(dati_PedBilancioTre item)
    {
// TIME_UPDATE and TIME_SINC get GETDATE() inside the statement, so they carry the database
// server's clock and need no parameter. Every other column in the list has a matching @ name in
// the same position in VALUES.
SqlCommand sqlComm = new SqlCommand(@"insert into [PedBilancioTre] ([UID], [Codice], [DataComp], [ConSpe], [ConSpeNota], [Alimentazione], [Svezzamento], [SvezzMesi], [Ferro], [Vitamine], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [CircCranica], [PercCircCranica], [EsamOb], [ReazioneRum], [Luci], [Strabismo], [ElemRil], [Ecografia], [EcografiaTipo], [SvilPsicMot], [SvilPsicMotNota], [AutoTrasp], [PromAllSeno], [Annegamento], [VaccDate], [PromAlimSana], [Conclusione], [ProblemiRilevanti], [Ricoveri], [RicoveriNota], [PrSoccorso], [PrSoccorsoNota], [TIME_UPDATE], [USER_UPDATE], [AllattamentoRic], [DormeSupino], [FumoCasa], [PrevIncidenti], [FavoleAltaVoce], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @ConSpe, @ConSpeNota, @Alimentazione, @Svezzamento, @SvezzMesi, @Ferro, @Vitamine, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @CircCranica, @PercCircCranica, @EsamOb, @ReazioneRum, @Luci, @Strabismo, @ElemRil, @Ecografia, @EcografiaTipo, @SvilPsicMot, @SvilPsicMotNota, @AutoTrasp, @PromAllSeno, @Annegamento, @VaccDate, @PromAlimSana, @Conclusione, @ProblemiRilevanti, @Ricoveri, @RicoveriNota, @PrSoccorso, @PrSoccorsoNota, GETDATE(), @USER_UPDATE, @AllattamentoRic, @DormeSupino, @FumoCasa, @PrevIncidenti, @FavoleAltaVoce, GETDATE())");

            // Parameters are matched to the statement by name, so these Add calls need not follow
            // the column order. Each type and size here mirrors the one declared for the same
            // parameter in modifica. Adding or changing a column means editing this method,
            // modifica, drToDataField and dati_PedBilancioTreBase together.
            sqlComm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16); 
 
 
			sqlComm.Parameters.Add("Codice", SqlDbType.VarChar, 16); 
 
 
			// For fixed-length types such as DateTime, Int and UniqueIdentifier, the size argument
			// does not change what is sent.
			sqlComm.Parameters.Add("DataComp", SqlDbType.DateTime, 16); 
 
 
			sqlComm.Parameters.Add("ConSpe", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ConSpeNota", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("Alimentazione", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Svezzamento", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("SvezzMesi", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("Ferro", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Vitamine", SqlDbType.Int, 4); 
 
 
			// Peso and the measurement and percentile fields below are bound as text rather than
			// numbers, so the string in item is stored as written. Text longer than the declared
			// size is cut to that size before sending: a Peso of "12345678" with size 6 goes out
			// as "123456".
			sqlComm.Parameters.Add("Peso", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("PercPeso", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10); 
 
 
			sqlComm.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("CircCranica", SqlDbType.VarChar, 10); 
 
 
			sqlComm.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("EsamOb", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ReazioneRum", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Luci", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Strabismo", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ElemRil", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("Ecografia", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("EcografiaTipo", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("AutoTrasp", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PromAllSeno", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Annegamento", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("VaccDate", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PromAlimSana", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Conclusione", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ProblemiRilevanti", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("Ricoveri", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("PrSoccorso", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255); 
 
 
			// Sized at 6 characters, so a longer login code is cut to its first six characters in
			// the same way.
			sqlComm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("AllattamentoRic", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("DormeSupino", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("FumoCasa", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("FavoleAltaVoce", SqlDbType.Int, 4); 
 
 
 
            // Each value passes through database.CheckNull with the same second argument. The
            // update in modifica does the same.
            sqlComm.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356"); 
 
 
            sqlComm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356"); 
 
 
            sqlComm.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356"); 
 
 
            sqlComm.Parameters["ConSpe"].Value = database.CheckNull(item.conspe, "-1232356"); 
 
 
            sqlComm.Parameters["ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356"); 
 
 
            sqlComm.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356"); 
 
 
            sqlComm.Parameters["Svezzamento"].Value = database.CheckNull(item.svezzamento, "-1232356"); 
 
 
            sqlComm.Parameters["SvezzMesi"].Value = database.CheckNull(item.svezzmesi, "-1232356"); 
 
 
            sqlComm.Parameters["Ferro"].Value = database.CheckNull(item.ferro, "-1232356"); 
 
 
            sqlComm.Parameters["Vitamine"].Value = database.CheckNull(item.vitamine, "-1232356"); 
 
 
            sqlComm.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356"); 
 
 
            sqlComm.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356"); 
 
 
            sqlComm.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356"); 
 
 
            sqlComm.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356"); 
 
 
            sqlComm.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356"); 
 
 
            sqlComm.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356"); 
 
 
            sqlComm.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356"); 
 
 
            sqlComm.Parameters["ReazioneRum"].Value = database.CheckNull(item.reazionerum, "-1232356"); 
 
 
            sqlComm.Parameters["Luci"].Value = database.CheckNull(item.luci, "-1232356"); 
 
 
            sqlComm.Parameters["Strabismo"].Value = database.CheckNull(item.strabismo, "-1232356"); 
 
 
            sqlComm.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356"); 
 
 
            sqlComm.Parameters["Ecografia"].Value = database.CheckNull(item.ecografia, "-1232356"); 
 
 
            sqlComm.Parameters["EcografiaTipo"].Value = database.CheckNull(item.ecografiatipo, "-1232356"); 
 
 
            sqlComm.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356"); 
 
 
            sqlComm.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356"); 
 
 
            sqlComm.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356"); 
 
 
            sqlComm.Parameters["PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356"); 
 
 
            sqlComm.Parameters["Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356"); 
 
 
            sqlComm.Parameters["VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356"); 
 
 
            sqlComm.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356"); 
 
 
            sqlComm.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356"); 
 
 
            sqlComm.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356"); 
 
 
            sqlComm.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356"); 
 
 
            sqlComm.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356"); 
 
 
            sqlComm.Parameters["PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356"); 
 
 
            sqlComm.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356"); 
 
 
            // USER_UPDATE comes from Global.CodiceMedicoLogin, the current login, not from item,
            // and it does not go through CheckNull.
            sqlComm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 
 
 
            sqlComm.Parameters["AllattamentoRic"].Value = database.CheckNull(item.allattamentoric, "-1232356"); 
 
 
            sqlComm.Parameters["DormeSupino"].Value = database.CheckNull(item.dormesupino, "-1232356"); 
 
 
            sqlComm.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356"); 
 
 
            sqlComm.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356"); 
 
 
            sqlComm.Parameters["FavoleAltaVoce"].Value = database.CheckNull(item.favolealtavoce, "-1232356"); 
 
 

        // No exception is caught in this method, so any error that database.Execute lets escape
        // reaches the caller of base_Salva.
        return database.Execute(ref sqlComm) != 0;
    }
    /// <summary>
    /// Overwrites every mapped column of the row whose UID equals item.uid. The UID is used only in
    /// the WHERE clause and is never changed. No column is skipped, so a field left at its default
    /// in item replaces whatever was stored. Returns true when database.Execute gives back a
    /// nonzero value.
    /// </summary>
    private bool modifica(dati_PedBilancioTre item)
    {
// TIME_UPDATE and TIME_SINC are both set to GETDATE() again, so every update that matches a row
// moves both timestamps, and the values written by the insert are not kept.
SqlCommand sqlComm = new SqlCommand(@"update [PedBilancioTre] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [ConSpe] = @ConSpe, [ConSpeNota] = @ConSpeNota, [Alimentazione] = @Alimentazione, [Svezzamento] = @Svezzamento, [SvezzMesi] = @SvezzMesi, [Ferro] = @Ferro, [Vitamine] = @Vitamine, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [CircCranica] = @CircCranica, [PercCircCranica] = @PercCircCranica, [EsamOb] = @EsamOb, [ReazioneRum] = @ReazioneRum, [Luci] = @Luci, [Strabismo] = @Strabismo, [ElemRil] = @ElemRil, [Ecografia] = @Ecografia, [EcografiaTipo] = @EcografiaTipo, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [AutoTrasp] = @AutoTrasp, [PromAllSeno] = @PromAllSeno, [Annegamento] = @Annegamento, [VaccDate] = @VaccDate, [PromAlimSana] = @PromAlimSana, [Conclusione] = @Conclusione, [ProblemiRilevanti] = @ProblemiRilevanti, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, [PrSoccorso] = @PrSoccorso, [PrSoccorsoNota] = @PrSoccorsoNota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [AllattamentoRic] = @AllattamentoRic, [DormeSupino] = @DormeSupino, [FumoCasa] = @FumoCasa, [PrevIncidenti] = @PrevIncidenti, [FavoleAltaVoce] = @FavoleAltaVoce, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

            sqlComm.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16); 
 
 
			sqlComm.Parameters.Add("Codice", SqlDbType.VarChar, 16); 
 
 
			sqlComm.Parameters.Add("DataComp", SqlDbType.DateTime, 16); 
 
 
			sqlComm.Parameters.Add("ConSpe", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ConSpeNota", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("Alimentazione", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Svezzamento", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("SvezzMesi", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("Ferro", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Vitamine", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Peso", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("PercPeso", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10); 
 
 
			sqlComm.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("CircCranica", SqlDbType.VarChar, 10); 
 
 
			sqlComm.Parameters.Add("PercCircCranica", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("EsamOb", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ReazioneRum", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Luci", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Strabismo", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ElemRil", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("Ecografia", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("EcografiaTipo", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("AutoTrasp", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PromAllSeno", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Annegamento", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("VaccDate", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PromAlimSana", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("Conclusione", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("ProblemiRilevanti", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("Ricoveri", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("PrSoccorso", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PrSoccorsoNota", SqlDbType.VarChar, 255); 
 
 
			sqlComm.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6); 
 
 
			sqlComm.Parameters.Add("AllattamentoRic", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("DormeSupino", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("FumoCasa", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("PrevIncidenti", SqlDbType.Int, 4); 
 
 
			sqlComm.Parameters.Add("FavoleAltaVoce", SqlDbType.Int, 4); 
 
 
 
            // Values are bound through the same CheckNull calls as in inserisci, so the insert and
            // the update receive each field in the same way.
            sqlComm.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356"); 
 
 
            sqlComm.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356"); 
 
 
            sqlComm.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356"); 
 
 
            sqlComm.Parameters["ConSpe"].Value = database.CheckNull(item.conspe, "-1232356"); 
 
 
            sqlComm.Parameters["ConSpeNota"].Value = database.CheckNull(item.conspenota, "-1232356"); 
 
 
            sqlComm.Parameters["Alimentazione"].Value = database.CheckNull(item.alimentazione, "-1232356"); 
 
 
            sqlComm.Parameters["Svezzamento"].Value = database.CheckNull(item.svezzamento, "-1232356"); 
 
 
            sqlComm.Parameters["SvezzMesi"].Value = database.CheckNull(item.svezzmesi, "-1232356"); 
 
 
            sqlComm.Parameters["Ferro"].Value = database.CheckNull(item.ferro, "-1232356"); 
 
 
            sqlComm.Parameters["Vitamine"].Value = database.CheckNull(item.vitamine, "-1232356"); 
 
 
            sqlComm.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356"); 
 
 
            sqlComm.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356"); 
 
 
            sqlComm.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356"); 
 
 
            sqlComm.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356"); 
 
 
            sqlComm.Parameters["CircCranica"].Value = database.CheckNull(item.circcranica, "-1232356"); 
 
 
            sqlComm.Parameters["PercCircCranica"].Value = database.CheckNull(item.perccirccranica, "-1232356"); 
 
 
            sqlComm.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356"); 
 
 
            sqlComm.Parameters["ReazioneRum"].Value = database.CheckNull(item.reazionerum, "-1232356"); 
 
 
            sqlComm.Parameters["Luci"].Value = database.CheckNull(item.luci, "-1232356"); 
 
 
            sqlComm.Parameters["Strabismo"].Value = database.CheckNull(item.strabismo, "-1232356"); 
 
 
            sqlComm.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356"); 
 
 
            sqlComm.Parameters["Ecografia"].Value = database.CheckNull(item.ecografia, "-1232356"); 
 
 
            sqlComm.Parameters["EcografiaTipo"].Value = database.CheckNull(item.ecografiatipo, "-1232356"); 
 
 
            sqlComm.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356"); 
 
 
            sqlComm.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356"); 
 
 
            sqlComm.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356"); 
 
 
            sqlComm.Parameters["PromAllSeno"].Value = database.CheckNull(item.promallseno, "-1232356"); 
 
 
            sqlComm.Parameters["Annegamento"].Value = database.CheckNull(item.annegamento, "-1232356"); 
 
 
            sqlComm.Parameters["VaccDate"].Value = database.CheckNull(item.vaccdate, "-1232356"); 
 
 
            sqlComm.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356"); 
 
 
            sqlComm.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356"); 
 
 
            sqlComm.Parameters["ProblemiRilevanti"].Value = database.CheckNull(item.problemirilevanti, "-1232356"); 
 
 
            sqlComm.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356"); 
 
 
            sqlComm.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356"); 
 
 
            sqlComm.Parameters["PrSoccorso"].Value = database.CheckNull(item.prsoccorso, "-1232356"); 
 
 
            sqlComm.Parameters["PrSoccorsoNota"].Value = database.CheckNull(item.prsoccorsonota, "-1232356"); 
 
 
            // As on insert, the stored user code is replaced by the current login on every update.
            sqlComm.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin; 
 
 
            sqlComm.Parameters["AllattamentoRic"].Value = database.CheckNull(item.allattamentoric, "-1232356"); 
 
 
            sqlComm.Parameters["DormeSupino"].Value = database.CheckNull(item.dormesupino, "-1232356"); 
 
 
            sqlComm.Parameters["FumoCasa"].Value = database.CheckNull(item.fumocasa, "-1232356"); 
 
 
            sqlComm.Parameters["PrevIncidenti"].Value = database.CheckNull(item.previncidenti, "-1232356"); 
 
 
            sqlComm.Parameters["FavoleAltaVoce"].Value = database.CheckNull(item.favolealtavoce, "-1232356"); 
 
 

        return database.Execute(ref sqlComm) != 0;
    }
    /// <summary>
    /// Builds a dati_PedBilancioTre from one row. Number, date and UID columns are copied only when
    /// they are not DBNull, so after a NULL the property keeps the value it had after construction.
    /// Text columns go through ToString, which turns DBNull into an empty string rather than null.
    /// Every column named here must be in the row, or the DataRow indexer throws. TIME_UPDATE,
    /// USER_UPDATE and TIME_SINC are selected by the queries but not copied.
    /// </summary>
    private dati_PedBilancioTre drToDataField(DataRow dr)
    {
        dati_PedBilancioTre item = new dati_PedBilancioTre();
        if (dr["UID"] != System.DBNull.Value)
        {
            item.uid = Guid.Parse(dr["UID"].ToString());
        }
        
        
        // Codice is read with no DBNull check: a NULL becomes an empty string, which base_IsValid
        // rejects if the object is checked again before saving.
        item.codice = dr["Codice"].ToString();
        
        
        if (dr["DataComp"] != System.DBNull.Value)
        {
            item.datacomp = Convert.ToDateTime(dr["DataComp"]);
        }
        
        
        if (dr["ConSpe"] != System.DBNull.Value)
        {
            // Convert.ToInt32 accepts whatever numeric type the column holds and throws
            // OverflowException for a value outside the Int32 range. The same holds for each
            // integer field below.
            item.conspe = Convert.ToInt32(dr["ConSpe"]);
        }
        
        
        item.conspenota = dr["ConSpeNota"].ToString();
        
        
        if (dr["Alimentazione"] != System.DBNull.Value)
        {
            item.alimentazione = Convert.ToInt32(dr["Alimentazione"]);
        }
        
        
        if (dr["Svezzamento"] != System.DBNull.Value)
        {
            item.svezzamento = Convert.ToInt32(dr["Svezzamento"]);
        }
        
        
        item.svezzmesi = dr["SvezzMesi"].ToString();
        
        
        if (dr["Ferro"] != System.DBNull.Value)
        {
            item.ferro = Convert.ToInt32(dr["Ferro"]);
        }
        
        
        if (dr["Vitamine"] != System.DBNull.Value)
        {
            item.vitamine = Convert.ToInt32(dr["Vitamine"]);
        }
        
        
        // Measurements come back as the stored text with no parsing, matching their VarChar
        // binding on write.
        item.peso = dr["Peso"].ToString();
        
        
        item.percpeso = dr["PercPeso"].ToString();
        
        
        item.lunghezza = dr["Lunghezza"].ToString();
        
        
        item.perclunghezza = dr["PercLunghezza"].ToString();
        
        
        item.circcranica = dr["CircCranica"].ToString();
        
        
        item.perccirccranica = dr["PercCircCranica"].ToString();
        
        
        if (dr["EsamOb"] != System.DBNull.Value)
        {
            item.esamob = Convert.ToInt32(dr["EsamOb"]);
        }
        
        
        if (dr["ReazioneRum"] != System.DBNull.Value)
        {
            item.reazionerum = Convert.ToInt32(dr["ReazioneRum"]);
        }
        
        
        if (dr["Luci"] != System.DBNull.Value)
        {
            item.luci = Convert.ToInt32(dr["Luci"]);
        }
        
        
        if (dr["Strabismo"] != System.DBNull.Value)
        {
            item.strabismo = Convert.ToInt32(dr["Strabismo"]);
        }
        
        
        item.elemril = dr["ElemRil"].ToString();
        
        
        if (dr["Ecografia"] != System.DBNull.Value)
        {
            item.ecografia = Convert.ToInt32(dr["Ecografia"]);
        }
        
        
        if (dr["EcografiaTipo"] != System.DBNull.Value)
        {
            item.ecografiatipo = Convert.ToInt32(dr["EcografiaTipo"]);
        }
        
        
        if (dr["SvilPsicMot"] != System.DBNull.Value)
        {
            item.svilpsicmot = Convert.ToInt32(dr["SvilPsicMot"]);
        }
        
        
        item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
        
        
        if (dr["AutoTrasp"] != System.DBNull.Value)
        {
            item.autotrasp = Convert.ToInt32(dr["AutoTrasp"]);
        }
        
        
        if (dr["PromAllSeno"] != System.DBNull.Value)
        {
            item.promallseno = Convert.ToInt32(dr["PromAllSeno"]);
        }
        
        
        if (dr["Annegamento"] != System.DBNull.Value)
        {
            item.annegamento = Convert.ToInt32(dr["Annegamento"]);
        }
        
        
        if (dr["VaccDate"] != System.DBNull.Value)
        {
            item.vaccdate = Convert.ToInt32(dr["VaccDate"]);
        }
        
        
        if (dr["PromAlimSana"] != System.DBNull.Value)
        {
            item.promalimsana = Convert.ToInt32(dr["PromAlimSana"]);
        }
        
        
        if (dr["Conclusione"] != System.DBNull.Value)
        {
            item.conclusione = Convert.ToInt32(dr["Conclusione"]);
        }
        
        
        item.problemirilevanti = dr["ProblemiRilevanti"].ToString();
        
        
        if (dr["Ricoveri"] != System.DBNull.Value)
        {
            item.ricoveri = Convert.ToInt32(dr["Ricoveri"]);
        }
        
        
        item.ricoverinota = dr["RicoveriNota"].ToString();
        
        
        if (dr["PrSoccorso"] != System.DBNull.Value)
        {
            item.prsoccorso = Convert.ToInt32(dr["PrSoccorso"]);
        }
        
        
        item.prsoccorsonota = dr["PrSoccorsoNota"].ToString();
        
        
        if (dr["AllattamentoRic"] != System.DBNull.Value)
        {
            item.allattamentoric = Convert.ToInt32(dr["AllattamentoRic"]);
        }
        
        
        if (dr["DormeSupino"] != System.DBNull.Value)
        {
            item.dormesupino = Convert.ToInt32(dr["DormeSupino"]);
        }
        
        
        if (dr["FumoCasa"] != System.DBNull.Value)
        {
            item.fumocasa = Convert.ToInt32(dr["FumoCasa"]);
        }
        
        
        if (dr["PrevIncidenti"] != System.DBNull.Value)
        {
            item.previncidenti = Convert.ToInt32(dr["PrevIncidenti"]);
        }
        
        
        if (dr["FavoleAltaVoce"] != System.DBNull.Value)
        {
            item.favolealtavoce = Convert.ToInt32(dr["FavoleAltaVoce"]);
        }
        

        return item;
    }
    
    
    /// <summary>
    /// Saves item by inserting or updating, chosen by whether base_getItem finds its UID. Returns
    /// false without touching the database when item.IsValid rejects the item; otherwise it returns
    /// the result of inserisci or modifica. For example, a new object with a fresh Guid is inserted
    /// on the first call, and calling again with the same object finds the row and runs the update
    /// instead.
    /// </summary>
    protected bool base_Salva(dati_PedBilancioTre item)
    {
        if (item.IsValid() == false)
        {
            return false;
        }
        // Only whether a row comes back matters here; the object loaded by base_getItem is
        // discarded.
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
