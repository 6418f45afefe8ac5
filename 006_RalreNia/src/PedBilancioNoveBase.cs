/*
 * Reads, lists, saves and deletes rows of the SQL Server table PedBilancioNove, and converts each
 * row into a dati_PedBilancioNove object. Every method builds a parameterised SqlCommand with no
 * connection of its own and hands it by ref to database.Execute or database.getDataTableFromCmd.
 * Rows read back are turned into objects by drToDataField, which is shared by base_getItem and
 * base_getList. base_Salva is the single write entry point: it checks the item, looks it up by UID
 * with base_getItem, then calls inserisci when nothing is found and modifica otherwise. Both
 * writes stamp TIME_UPDATE and TIME_SINC with the server clock, and set USER_UPDATE from
 * Global.CodiceMedicoLogin.
 */
using System;
using System.Data.SqlClient;
using System.Data;
using System.Collections.Generic;

public abstract class PedBilancioNoveBase
{
    /// <summary>
    /// Deletes the row whose UID equals uid and returns true when database.Execute reports a
    /// nonzero result, so what counts as success depends on the value that method returns.
    /// </summary>
    protected bool base_elimina(System.Guid uid)
    {
        // Cancella
        SqlCommand cmd = new SqlCommand($@"delete from [PedBilancioNove] 
				WHERE [UID] = @UID");
        // UniqueIdentifier with size 16 matches the 16 bytes of a Guid; the same declaration is
        // repeated in every method that filters on UID.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        // Only the comparison with zero is exposed to callers; any nonzero value, positive or
        // negative, becomes true.
        return (database.Execute(ref cmd) != 0);
    }

    /// <summary>
    /// Loads one row by UID and returns it as an object, or null when no row matches; base_Salva
    /// depends on that null to choose between insert and update.
    /// </summary>
    protected dati_PedBilancioNove base_getItem(System.Guid uid)
    {
        // Carica
        SqlCommand cmd = new SqlCommand($@"select * from [PedBilancioNove] 
				WHERE [UID] = @UID");
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        // The result is used as a DataTable whose Rows collection is read directly, so this call
        // is expected to return a table and not null even when no row matches.
        DataTable dt = database.getDataTableFromCmd(ref cmd);

        dati_PedBilancioNove ret = null;
        // Zero rows leaves ret at null; when more than one row comes back only the first is
        // converted and the rest are ignored.
        if (dt.Rows.Count > 0)
        {
            ret = drToDataField(dt.Rows[0]);
        }

        // Ritorna valore
        return ret;
    }

    /// <summary>
    /// Returns every row when codice is null, empty or "-1". Otherwise it returns rows whose Codice
    /// equals codice, so "123" does not match "A1234". It never returns null: no match
    /// gives an empty list.
    /// </summary>
    protected List<dati_PedBilancioNove> base_getList(string codice)
    {
        // Carica
        var cmd = new SqlCommand($@"select * from [PedBilancioNove] 
				WHERE 1=1 ");
        // All three conditions must hold before the filter is added, so null, "" and "-1" all fall
        // through to the unfiltered query; codice is already a string, so ToString returns the
        // same text.
        if ((codice != null)&&(codice.ToString() != "")&&(codice.ToString()!="-1"))
        {
            // "WHERE 1=1" in the base query lets this clause be appended with AND whether or not
            // it is present. The value is bound as a parameter and not pasted into the SQL.
            cmd.CommandText += @" AND [PedBilancioNove].Codice = @codice";
            // VarChar size 16 matches the length declared for Codice in inserisci and modifica.
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice; 
           
        }
        // The query has no ORDER BY, so the order of the returned rows, and therefore of the list,
        // is whatever the server returns.
        DataTable dt = database.getDataTableFromCmd(ref cmd);

        List<dati_PedBilancioNove> ret = new List<dati_PedBilancioNove>();
        // Each row goes through drToDataField, so list items follow the same NULL handling as
        // base_getItem.
        foreach (DataRow dr in dt.Rows)
        {
            ret.Add(drToDataField(dr));
        }

        // Ritorna valore
        return ret;
    }

    /// <summary>
    /// Inserts a new row from item, with every column taken from the item except TIME_UPDATE and
    /// TIME_SINC, which both take GETDATE() so they share the server time of the insert. It returns
    /// true when database.Execute reports a nonzero result. It is private and only reached through
    /// base_Salva after the UID lookup has found no row.
    /// </summary>
    private bool inserisci(dati_PedBilancioNove item)
    {
        // Inserisci
        SqlCommand cmd = new SqlCommand($@"insert into [PedBilancioNove] ([UID], [Codice], [DataComp], [Peso], [PercPeso], [Lunghezza], [PercLunghezza], [BMI], [PercBMI], [Pressione], [EsamOb], [ElemRil], [Carie], [Dent], [Nott], [Podoscopia], [PodoscopiaEseguita], [PodoscopiaNota], [Scoliometria], [ScoliometriaEseguita], [ScoliometriaNota], [SvilPsicMot], [SvilPsicMotNota], [DiffScol], [DiffScolNota], [ConsSpec], [ConsSpecNota], [Sostegno], [attFisica], [AutoTrasp], [Ustioni], [Casco], [PromAlimSana], [TV], [TempiTVPC], [Conclusione], [ProblemiAttuali], [ProblemiUltimo], [ProblemiCronici], [Soccorso], [SoccorsoNota], [Ricoveri], [RicoveriNota], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@UID, @Codice, @DataComp, @Peso, @PercPeso, @Lunghezza, @PercLunghezza, @BMI, @PercBMI, @Pressione, @EsamOb, @ElemRil, @Carie, @Dent, @Nott, @Podoscopia, @PodoscopiaEseguita, @PodoscopiaNota, @Scoliometria, @ScoliometriaEseguita, @ScoliometriaNota, @SvilPsicMot, @SvilPsicMotNota, @DiffScol, @DiffScolNota, @ConsSpec, @ConsSpecNota, @Sostegno, @attFisica, @AutoTrasp, @Ustioni, @Casco, @PromAlimSana, @TV, @TempiTVPC, @Conclusione, @ProblemiAttuali, @ProblemiUltimo, @ProblemiCronici, @Soccorso, @SoccorsoNota, @Ricoveri, @RicoveriNota, GETDATE(), @USER_UPDATE, GETDATE())");
        // Parameters are declared first and filled afterwards; each name must match an @
        // placeholder in the INSERT text, and for SqlClient named parameters the order of Add
        // calls does not matter.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
        // Peso, Lunghezza and BMI and their Perc counterparts are stored as text, not numbers; the
        // size sets how many characters are sent, 10 for the measures and 6 for the percentages.
        cmd.Parameters.Add("Peso", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("BMI", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PercBMI", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
        // Int parameters use size 4, the byte width of an Int; the size has no effect on what is
        // sent for fixed-length types.
        cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
        cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Carie", SqlDbType.Int, 4);
        cmd.Parameters.Add("Dent", SqlDbType.Int, 4);
        cmd.Parameters.Add("Nott", SqlDbType.Int, 4);
        cmd.Parameters.Add("Podoscopia", SqlDbType.Int, 4);
        cmd.Parameters.Add("PodoscopiaEseguita", SqlDbType.Int, 4);
        cmd.Parameters.Add("PodoscopiaNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Scoliometria", SqlDbType.Int, 4);
        cmd.Parameters.Add("ScoliometriaEseguita", SqlDbType.Int, 4);
        cmd.Parameters.Add("ScoliometriaNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
        cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DiffScol", SqlDbType.Int, 4);
        cmd.Parameters.Add("DiffScolNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ConsSpec", SqlDbType.Int, 4);
        cmd.Parameters.Add("ConsSpecNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Sostegno", SqlDbType.Int, 4);
        cmd.Parameters.Add("attFisica", SqlDbType.Int, 4);
        cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
        cmd.Parameters.Add("Ustioni", SqlDbType.Int, 4);
        cmd.Parameters.Add("Casco", SqlDbType.Int, 4);
        cmd.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
        cmd.Parameters.Add("TV", SqlDbType.Int, 4);
        cmd.Parameters.Add("TempiTVPC", SqlDbType.Int, 4);
        cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
        cmd.Parameters.Add("ProblemiAttuali", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProblemiUltimo", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProblemiCronici", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Soccorso", SqlDbType.Int, 4);
        cmd.Parameters.Add("SoccorsoNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
        cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		// USER_UPDATE is limited to 6 characters, so the value from Global.CodiceMedicoLogin is
		// sent with at most that many.
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
		
        // Every value here passes through database.CheckNull with the same second argument, so any
        // conversion of empty values is decided inside that method and applies to all columns
        // alike.
        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["DataComp"].Value = database.CheckNull(item.datacomp, "-1232356");
        cmd.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
        cmd.Parameters["PercPeso"].Value = database.CheckNull(item.percpeso, "-1232356");
        cmd.Parameters["Lunghezza"].Value = database.CheckNull(item.lunghezza, "-1232356");
        cmd.Parameters["PercLunghezza"].Value = database.CheckNull(item.perclunghezza, "-1232356");
        cmd.Parameters["BMI"].Value = database.CheckNull(item.bmi, "-1232356");
        cmd.Parameters["PercBMI"].Value = database.CheckNull(item.percbmi, "-1232356");
        cmd.Parameters["Pressione"].Value = database.CheckNull(item.pressione, "-1232356");
        cmd.Parameters["EsamOb"].Value = database.CheckNull(item.esamob, "-1232356");
        cmd.Parameters["ElemRil"].Value = database.CheckNull(item.elemril, "-1232356");
        cmd.Parameters["Carie"].Value = database.CheckNull(item.carie, "-1232356");
        cmd.Parameters["Dent"].Value = database.CheckNull(item.dent, "-1232356");
        cmd.Parameters["Nott"].Value = database.CheckNull(item.nott, "-1232356");
        cmd.Parameters["Podoscopia"].Value = database.CheckNull(item.podoscopia, "-1232356");
        cmd.Parameters["PodoscopiaEseguita"].Value = database.CheckNull(item.podoscopiaeseguita, "-1232356");
        cmd.Parameters["PodoscopiaNota"].Value = database.CheckNull(item.podoscopianota, "-1232356");
        cmd.Parameters["Scoliometria"].Value = database.CheckNull(item.scoliometria, "-1232356");
        cmd.Parameters["ScoliometriaEseguita"].Value = database.CheckNull(item.scoliometriaeseguita, "-1232356");
        cmd.Parameters["ScoliometriaNota"].Value = database.CheckNull(item.scoliometrianota, "-1232356");
        cmd.Parameters["SvilPsicMot"].Value = database.CheckNull(item.svilpsicmot, "-1232356");
        cmd.Parameters["SvilPsicMotNota"].Value = database.CheckNull(item.svilpsicmotnota, "-1232356");
        cmd.Parameters["DiffScol"].Value = database.CheckNull(item.diffscol, "-1232356");
        cmd.Parameters["DiffScolNota"].Value = database.CheckNull(item.diffscolnota, "-1232356");
        cmd.Parameters["ConsSpec"].Value = database.CheckNull(item.consspec, "-1232356");
        cmd.Parameters["ConsSpecNota"].Value = database.CheckNull(item.consspecnota, "-1232356");
        cmd.Parameters["Sostegno"].Value = database.CheckNull(item.sostegno, "-1232356");
        cmd.Parameters["attFisica"].Value = database.CheckNull(item.attfisica, "-1232356");
        cmd.Parameters["AutoTrasp"].Value = database.CheckNull(item.autotrasp, "-1232356");
        cmd.Parameters["Ustioni"].Value = database.CheckNull(item.ustioni, "-1232356");
        cmd.Parameters["Casco"].Value = database.CheckNull(item.casco, "-1232356");
        cmd.Parameters["PromAlimSana"].Value = database.CheckNull(item.promalimsana, "-1232356");
        cmd.Parameters["TV"].Value = database.CheckNull(item.tv, "-1232356");
        cmd.Parameters["TempiTVPC"].Value = database.CheckNull(item.tempitvpc, "-1232356");
        cmd.Parameters["Conclusione"].Value = database.CheckNull(item.conclusione, "-1232356");
        cmd.Parameters["ProblemiAttuali"].Value = database.CheckNull(item.problemiattuali, "-1232356");
        cmd.Parameters["ProblemiUltimo"].Value = database.CheckNull(item.problemiultimo, "-1232356");
        cmd.Parameters["ProblemiCronici"].Value = database.CheckNull(item.problemicronici, "-1232356");
        cmd.Parameters["Soccorso"].Value = database.CheckNull(item.soccorso, "-1232356");
        cmd.Parameters["SoccorsoNota"].Value = database.CheckNull(item.soccorsonota, "-1232356");
        cmd.Parameters["Ricoveri"].Value = database.CheckNull(item.ricoveri, "-1232356");
        cmd.Parameters["RicoveriNota"].Value = database.CheckNull(item.ricoverinota, "-1232356");
		// USER_UPDATE comes from Global.CodiceMedicoLogin and not from the item, so the stored
		// user is whoever is logged in at save time.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        // The row count, or whatever database.Execute returns, is reduced to a bool; an exception
        // raised while the command runs is not caught here and reaches the caller of base_Salva.
        return (database.Execute(ref cmd) != 0);
    }

    /// <summary>
    /// Overwrites every data column of the row matching item.uid, including Codice, and refreshes
    /// TIME_UPDATE, TIME_SINC and USER_UPDATE. UID itself is used only in the WHERE clause and is
    /// never changed. Like inserisci it is private and only reached through base_Salva, after
    /// base_getItem has found a row with this UID.
    /// </summary>
    private bool modifica(dati_PedBilancioNove item)
    {
        // Modifica
        SqlCommand cmd = new SqlCommand($@"update [PedBilancioNove] SET 
				[Codice] = @Codice, [DataComp] = @DataComp, [Peso] = @Peso, [PercPeso] = @PercPeso, [Lunghezza] = @Lunghezza, [PercLunghezza] = @PercLunghezza, [BMI] = @BMI, [PercBMI] = @PercBMI, [Pressione] = @Pressione, [EsamOb] = @EsamOb, [ElemRil] = @ElemRil, [Carie] = @Carie, [Dent] = @Dent, [Nott] = @Nott, [Podoscopia] = @Podoscopia, [PodoscopiaEseguita] = @PodoscopiaEseguita, [PodoscopiaNota] = @PodoscopiaNota, [Scoliometria] = @Scoliometria, [ScoliometriaEseguita] = @ScoliometriaEseguita, [ScoliometriaNota] = @ScoliometriaNota, [SvilPsicMot] = @SvilPsicMot, [SvilPsicMotNota] = @SvilPsicMotNota, [DiffScol] = @DiffScol, [DiffScolNota] = @DiffScolNota, [ConsSpec] = @ConsSpec, [ConsSpecNota] = @ConsSpecNota, [Sostegno] = @Sostegno, [attFisica] = @attFisica, [AutoTrasp] = @AutoTrasp, [Ustioni] = @Ustioni, [Casco] = @Casco, [PromAlimSana] = @PromAlimSana, [TV] = @TV, [TempiTVPC] = @TempiTVPC, [Conclusione] = @Conclusione, [ProblemiAttuali] = @ProblemiAttuali, [ProblemiUltimo] = @ProblemiUltimo, [ProblemiCronici] = @ProblemiCronici, [Soccorso] = @Soccorso, [SoccorsoNota] = @SoccorsoNota, [Ricoveri] = @Ricoveri, [RicoveriNota] = @RicoveriNota, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
        // The parameter list and sizes repeat those in inserisci one for one; a column added to
        // the table has to be added in both methods and in drToDataField.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        cmd.Parameters.Add("DataComp", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("Peso", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PercPeso", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Lunghezza", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PercLunghezza", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("BMI", SqlDbType.VarChar, 10);
        cmd.Parameters.Add("PercBMI", SqlDbType.VarChar, 6);
        cmd.Parameters.Add("Pressione", SqlDbType.VarChar, 20);
        cmd.Parameters.Add("EsamOb", SqlDbType.Int, 4);
        cmd.Parameters.Add("ElemRil", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Carie", SqlDbType.Int, 4);
        cmd.Parameters.Add("Dent", SqlDbType.Int, 4);
        cmd.Parameters.Add("Nott", SqlDbType.Int, 4);
        cmd.Parameters.Add("Podoscopia", SqlDbType.Int, 4);
        cmd.Parameters.Add("PodoscopiaEseguita", SqlDbType.Int, 4);
        cmd.Parameters.Add("PodoscopiaNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Scoliometria", SqlDbType.Int, 4);
        cmd.Parameters.Add("ScoliometriaEseguita", SqlDbType.Int, 4);
        cmd.Parameters.Add("ScoliometriaNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("SvilPsicMot", SqlDbType.Int, 4);
        cmd.Parameters.Add("SvilPsicMotNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DiffScol", SqlDbType.Int, 4);
        cmd.Parameters.Add("DiffScolNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ConsSpec", SqlDbType.Int, 4);
        cmd.Parameters.Add("ConsSpecNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Sostegno", SqlDbType.Int, 4);
        cmd.Parameters.Add("attFisica", SqlDbType.Int, 4);
        cmd.Parameters.Add("AutoTrasp", SqlDbType.Int, 4);
        cmd.Parameters.Add("Ustioni", SqlDbType.Int, 4);
        cmd.Parameters.Add("Casco", SqlDbType.Int, 4);
        cmd.Parameters.Add("PromAlimSana", SqlDbType.Int, 4);
        cmd.Parameters.Add("TV", SqlDbType.Int, 4);
        cmd.Parameters.Add("TempiTVPC", SqlDbType.Int, 4);
        cmd.Parameters.Add("Conclusione", SqlDbType.Int, 4);
        cmd.Parameters.Add("ProblemiAttuali", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProblemiUltimo", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ProblemiCronici", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Soccorso", SqlDbType.Int, 4);
        cmd.Parameters.Add("SoccorsoNota", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("Ricoveri", SqlDbType.Int, 4);
        cmd.Parameters.Add("RicoveriNota", SqlDbType.VarChar, 255);
		cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);

        // Unlike inserisci, values are assigned as they are, without database.CheckNull; DataComp
        // is the only column given its own empty-value handling.
        cmd.Parameters["UID"].Value = item.uid;
        cmd.Parameters["Codice"].Value = item.codice;
        // DateTime.MinValue is the value drToDataField leaves when DataComp was NULL, so a row
        // read with a NULL date and saved again keeps NULL there instead of storing the minimum
        // date.
        cmd.Parameters["DataComp"].Value = (item.datacomp == DateTime.MinValue) ? (object)DBNull.Value : item.datacomp;
        cmd.Parameters["Peso"].Value = item.peso;
        cmd.Parameters["PercPeso"].Value = item.percpeso;
        cmd.Parameters["Lunghezza"].Value = item.lunghezza;
        cmd.Parameters["PercLunghezza"].Value = item.perclunghezza;
        cmd.Parameters["BMI"].Value = item.bmi;
        cmd.Parameters["PercBMI"].Value = item.percbmi;
        cmd.Parameters["Pressione"].Value = item.pressione;
        cmd.Parameters["EsamOb"].Value = item.esamob;
        cmd.Parameters["ElemRil"].Value = item.elemril;
        cmd.Parameters["Carie"].Value = item.carie;
        cmd.Parameters["Dent"].Value = item.dent;
        cmd.Parameters["Nott"].Value = item.nott;
        cmd.Parameters["Podoscopia"].Value = item.podoscopia;
        cmd.Parameters["PodoscopiaEseguita"].Value = item.podoscopiaeseguita;
        cmd.Parameters["PodoscopiaNota"].Value = item.podoscopianota;
        cmd.Parameters["Scoliometria"].Value = item.scoliometria;
        cmd.Parameters["ScoliometriaEseguita"].Value = item.scoliometriaeseguita;
        cmd.Parameters["ScoliometriaNota"].Value = item.scoliometrianota;
        cmd.Parameters["SvilPsicMot"].Value = item.svilpsicmot;
        cmd.Parameters["SvilPsicMotNota"].Value = item.svilpsicmotnota;
        cmd.Parameters["DiffScol"].Value = item.diffscol;
        cmd.Parameters["DiffScolNota"].Value = item.diffscolnota;
        cmd.Parameters["ConsSpec"].Value = item.consspec;
        cmd.Parameters["ConsSpecNota"].Value = item.consspecnota;
        cmd.Parameters["Sostegno"].Value = item.sostegno;
        cmd.Parameters["attFisica"].Value = item.attfisica;
        cmd.Parameters["AutoTrasp"].Value = item.autotrasp;
        cmd.Parameters["Ustioni"].Value = item.ustioni;
        cmd.Parameters["Casco"].Value = item.casco;
        cmd.Parameters["PromAlimSana"].Value = item.promalimsana;
        cmd.Parameters["TV"].Value = item.tv;
        cmd.Parameters["TempiTVPC"].Value = item.tempitvpc;
        cmd.Parameters["Conclusione"].Value = item.conclusione;
        cmd.Parameters["ProblemiAttuali"].Value = item.problemiattuali;
        cmd.Parameters["ProblemiUltimo"].Value = item.problemiultimo;
        cmd.Parameters["ProblemiCronici"].Value = item.problemicronici;
        cmd.Parameters["Soccorso"].Value = item.soccorso;
        cmd.Parameters["SoccorsoNota"].Value = item.soccorsonota;
        cmd.Parameters["Ricoveri"].Value = item.ricoveri;
        cmd.Parameters["RicoveriNota"].Value = item.ricoverinota;
		// The current login replaces the previous USER_UPDATE on every update, whoever created the
		// row.
		cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        // A zero result, for example when no row has this UID, gives false.
        return (database.Execute(ref cmd) != 0);
    }

    /// <summary>
    /// Builds an object from one DataRow by column name, so every column listed here must be
    /// present in the select * result or the indexer throws. Text columns are copied through
    /// ToString, and the UID, date and int columns are converted only when not DBNull. A NULL in a
    /// non-text column therefore leaves that property at its default value.
    /// </summary>
    private dati_PedBilancioNove drToDataField(DataRow dr)
    {
        dati_PedBilancioNove item = new dati_PedBilancioNove();

        // UID is parsed from its string form; a NULL UID leaves uid at Guid.Empty.
        if (dr["UID"] != DBNull.Value) { item.uid = System.Guid.Parse(dr["UID"].ToString()); }
        // For a NULL text column, DBNull.ToString() yields an empty string, so string properties
        // come back as "" and never as null.
        item.codice = dr["Codice"].ToString();
        // A NULL DataComp leaves datacomp at DateTime.MinValue, which modifica later turns back
        // into NULL.
        if (dr["DataComp"] != DBNull.Value) { item.datacomp = System.Convert.ToDateTime(dr["DataComp"]); }
        item.peso = dr["Peso"].ToString();
        item.percpeso = dr["PercPeso"].ToString();
        item.lunghezza = dr["Lunghezza"].ToString();
        item.perclunghezza = dr["PercLunghezza"].ToString();
        item.bmi = dr["BMI"].ToString();
        item.percbmi = dr["PercBMI"].ToString();
        item.pressione = dr["Pressione"].ToString();
        // This and every other int column keep 0 when NULL, so a row with Carie NULL and a row
        // with Carie 0 produce the same object.
        if (dr["EsamOb"] != DBNull.Value) { item.esamob = System.Convert.ToInt32(dr["EsamOb"]); }
        item.elemril = dr["ElemRil"].ToString();
        if (dr["Carie"] != DBNull.Value) { item.carie = System.Convert.ToInt32(dr["Carie"]); }
        if (dr["Dent"] != DBNull.Value) { item.dent = System.Convert.ToInt32(dr["Dent"]); }
        if (dr["Nott"] != DBNull.Value) { item.nott = System.Convert.ToInt32(dr["Nott"]); }
        if (dr["Podoscopia"] != DBNull.Value) { item.podoscopia = System.Convert.ToInt32(dr["Podoscopia"]); }
        if (dr["PodoscopiaEseguita"] != DBNull.Value) { item.podoscopiaeseguita = System.Convert.ToInt32(dr["PodoscopiaEseguita"]); }
        item.podoscopianota = dr["PodoscopiaNota"].ToString();
        if (dr["Scoliometria"] != DBNull.Value) { item.scoliometria = System.Convert.ToInt32(dr["Scoliometria"]); }
        if (dr["ScoliometriaEseguita"] != DBNull.Value) { item.scoliometriaeseguita = System.Convert.ToInt32(dr["ScoliometriaEseguita"]); }
        item.scoliometrianota = dr["ScoliometriaNota"].ToString();
        if (dr["SvilPsicMot"] != DBNull.Value) { item.svilpsicmot = System.Convert.ToInt32(dr["SvilPsicMot"]); }
        item.svilpsicmotnota = dr["SvilPsicMotNota"].ToString();
        if (dr["DiffScol"] != DBNull.Value) { item.diffscol = System.Convert.ToInt32(dr["DiffScol"]); }
        item.diffscolnota = dr["DiffScolNota"].ToString();
        if (dr["ConsSpec"] != DBNull.Value) { item.consspec = System.Convert.ToInt32(dr["ConsSpec"]); }
        item.consspecnota = dr["ConsSpecNota"].ToString();
        if (dr["Sostegno"] != DBNull.Value) { item.sostegno = System.Convert.ToInt32(dr["Sostegno"]); }
        if (dr["attFisica"] != DBNull.Value) { item.attfisica = System.Convert.ToInt32(dr["attFisica"]); }
        if (dr["AutoTrasp"] != DBNull.Value) { item.autotrasp = System.Convert.ToInt32(dr["AutoTrasp"]); }
        if (dr["Ustioni"] != DBNull.Value) { item.ustioni = System.Convert.ToInt32(dr["Ustioni"]); }
        if (dr["Casco"] != DBNull.Value) { item.casco = System.Convert.ToInt32(dr["Casco"]); }
        if (dr["PromAlimSana"] != DBNull.Value) { item.promalimsana = System.Convert.ToInt32(dr["PromAlimSana"]); }
        if (dr["TV"] != DBNull.Value) { item.tv = System.Convert.ToInt32(dr["TV"]); }
        if (dr["TempiTVPC"] != DBNull.Value) { item.tempitvpc = System.Convert.ToInt32(dr["TempiTVPC"]); }
        if (dr["Conclusione"] != DBNull.Value) { item.conclusione = System.Convert.ToInt32(dr["Conclusione"]); }
        item.problemiattuali = dr["ProblemiAttuali"].ToString();
        item.problemiultimo = dr["ProblemiUltimo"].ToString();
        item.problemicronici = dr["ProblemiCronici"].ToString();
        if (dr["Soccorso"] != DBNull.Value) { item.soccorso = System.Convert.ToInt32(dr["Soccorso"]); }
        item.soccorsonota = dr["SoccorsoNota"].ToString();
        if (dr["Ricoveri"] != DBNull.Value) { item.ricoveri = System.Convert.ToInt32(dr["Ricoveri"]); }
        item.ricoverinota = dr["RicoveriNota"].ToString();

        return item;
    }

    /// <summary>
    /// Saves item by inserting or updating, keyed on item.uid, and returns false without touching
    /// the database when the item fails its check.
    /// </summary>
    protected bool base_Salva(dati_PedBilancioNove item)
    {
        // IsValid runs before any query, so an invalid item causes no lookup and no write.
        if (!item.IsValid()) { return false; }
        // The existence check is a separate query; the result only picks inserisci or modifica,
        // and that method's return value becomes the result of the save.
        if (base_getItem(item.uid) == null)
        { return inserisci(item); }
        else { return modifica(item); }
    }
}
