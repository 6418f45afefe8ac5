/// <summary>
/// Reads and writes rows of the PrescCancellate table for subclasses, building each statement as a
/// parameterized SqlCommand that is passed by ref to the database helper. Reads go through
/// database.getDataTableFromCmd, and every returned DataRow is turned into a dati_PrescCancellate
/// by drToDataField. Saving has one entry point: base_Salva checks the item's IsValid, then looks
/// the UID up with base_getItem and calls the private inserisci when no row comes back or modifica
/// when one does. Both writes set TIME_UPDATE and TIME_SINC with the server's GETDATE() and take
/// USER_UPDATE from Global.CodiceMedicoLogin rather than from the item. Deletes and writes report
/// success as a nonzero result from database.Execute.
/// </summary>
public abstract class PrescCancellateBase
{
        /// <summary>
        /// delete generica di elementi dalla tabella PrescCancellate
        /// </summary>
        /// <param name="uid">passare il valore del campo [UID]</param>
        /// <returns>true: ok, false: errore SQL o nessun record trovato</returns>
    protected bool base_elimina(System.Guid uid)
    {
        // The UID is passed as a typed parameter, not spliced into the SQL text. The statement
        // removes every row whose [UID] equals it, and nothing in this method limits that to a
        // single row.
        System.Data.SqlClient.SqlCommand x = new System.Data.SqlClient.SqlCommand(@"delete from [PrescCancellate] 
				WHERE [UID] = @UID");
                        // Size 16 is the byte length of a Guid. The name is added without the @
                        // that the SQL text uses, and SqlClient still binds it to @UID.
                        x.Parameters.Add("UID",System.Data.SqlDbType.UniqueIdentifier,16);
                        x.Parameters["UID"].Value = uid;

        
        //esegue la query e restituisce il risultato della query
        return database.Execute(ref x) != 0;
    }


        /// <summary>
        /// get generico di elementi dalla tabella PrescCancellate
        /// </summary>
        /// <param name="uid">passare il valore del campo [UID]</param>
        /// <returns>restituisce un dati_PrescCancellate, null se non trova elementi</returns>
    protected dati_PrescCancellate base_getItem(System.Guid uid)
    {
        // select * returns every column of the table, and drToDataField then reads the columns by
        // name. If a column that drToDataField reads were missing from the table, the DataRow
        // indexer would throw.
        System.Data.SqlClient.SqlCommand x = new System.Data.SqlClient.SqlCommand(@"select * from [PrescCancellate] 
				WHERE [UID] = @UID");
                        x.Parameters.Add("UID",System.Data.SqlDbType.UniqueIdentifier,16);
                        x.Parameters["UID"].Value = uid;

        
        // The command is passed by ref, so the helper receives the same SqlCommand object, with
        // the UID parameter already filled in.
        System.Data.DataTable d = database.getDataTableFromCmd(ref x);
        dati_PrescCancellate result = null;
        // When no row has this UID, result stays null. base_Salva tests for that null to choose
        // between an insert and an update.
        if(d.Rows.Count > 0)
        {
            // Only the first row is mapped. If several rows share the UID, the rest are ignored,
            // and because there is no ORDER BY, SQL Server decides which row comes first.
            result = drToDataField(d.Rows[0]);
            
        }
        return result;
    }

        /// <summary>
        /// get generico di elementi dalla tabella PrescCancellate
        /// </summary>
        /// <returns>restituisce una lista di dati_PrescCancellate</returns>
    protected System.Collections.Generic.List<dati_PrescCancellate> base_getList(string codice)
    {
        // WHERE 1=1 keeps the text valid whether or not a filter is appended, so each optional
        // condition can simply begin with AND.
        System.Data.SqlClient.SqlCommand x = new System.Data.SqlClient.SqlCommand(@"select * from [PrescCancellate] 
				WHERE 1=1 ");

        // A null, empty or "-1" codice means no filter, and the query then returns every row of
        // the table. For example, base_getList(null), base_getList("") and base_getList("-1") all
        // give the same full list, while base_getList("A1") appends the Codice condition. ToString
        // on a string returns the same text, so the check is on codice itself.
        if (codice != null && codice.ToString() != ""  && codice.ToString() != "-1")
        {
            // Exact match on Codice: "12" matches neither "A123" nor "1200".
            x.CommandText += " AND [PrescCancellate].Codice = @codice";
            // Size 16 is the same size that inserisci and modifica use for the Codice parameter.
            x.Parameters.Add("codice",System.Data.SqlDbType.VarChar, 16);
            x.Parameters["codice"].Value = codice;
        }
        
        // When the filter is applied, the table holds only the rows whose Codice matches;
        // otherwise it holds the whole table.
        System.Data.DataTable d = database.getDataTableFromCmd(ref x);
        System.Collections.Generic.List<dati_PrescCancellate> result = new  System.Collections.Generic.List<dati_PrescCancellate>();
        // Rows are mapped in the order the DataTable holds them. When nothing matches, the list is
        // empty, never null.
        foreach(System.Data.DataRow dr in  d.Rows)
        {
            result.Add(drToDataField(dr));
        }
        return result;
    }
	
        /// <summary>
        /// insert generico elemento sulla tabella PrescCancellate
        /// </summary>
        /// <param name="item">passare il valore del campo item</param>
        /// <returns>true se il record è stato inserito, false se non è stata inserita</returns>
    private bool inserisci(dati_PrescCancellate item)
    {
        // The statement lists 40 columns. TIME_UPDATE and TIME_SINC take GETDATE() on the server
        // instead of a parameter, so the client clock plays no part, and the other 38 values come
        // from the parameters added below. The new row's UID is whatever item.uid holds, so it
        // must be assigned before saving. The same value is what base_Salva looks up to tell new
        // rows from existing ones.
        System.Data.SqlClient.SqlCommand x = new System.Data.SqlClient.SqlCommand(@"insert into [PrescCancellate] ([Pr], [Codice], [Data], [Suggerita], [Integrativa], [Ricovero], [Altre], [Reddito], [Esenzione], [Quantità], [TipoPresc], [CodPresc], [Descrizione], [Diagnosi], [Dosaggio], [Classe], [FlagStampa], [Esito], [Ricetta], [Prezzo], [MedPresc], [TIME_UPDATE], [USER_UPDATE], [Urgenza], [CodBarreUno], [CodBarreDue], [protocolloSAC], [dataAccoglienza], [CodiceExtra], [NotaAIFA], [MotPrescr], [UID], [TipoAccesso], [CodATC], [CodFormato], [CodPAtt], [AggiuntivoUno], [AggiuntivoDue], [AggiuntivoTre], [TIME_SINC])
				  VALUES (@Pr, @Codice, @Data, @Suggerita, @Integrativa, @Ricovero, @Altre, @Reddito, @Esenzione, @Quantità, @TipoPresc, @CodPresc, @Descrizione, @Diagnosi, @Dosaggio, @Classe, @FlagStampa, @Esito, @Ricetta, @Prezzo, @MedPresc, GETDATE(), @USER_UPDATE, @Urgenza, @CodBarreUno, @CodBarreDue, @protocolloSAC, @dataAccoglienza, @CodiceExtra, @NotaAIFA, @MotPrescr, @UID, @TipoAccesso, @CodATC, @CodFormato, @CodPAtt, @AggiuntivoUno, @AggiuntivoDue, @AggiuntivoTre, GETDATE())");

        /* campo: Pr*/
        x.Parameters.Add("Pr",System.Data.SqlDbType.Int,4);
        /* campo: Codice*/
        x.Parameters.Add("Codice",System.Data.SqlDbType.VarChar,16);
        /* campo: Data*/
        x.Parameters.Add("Data",System.Data.SqlDbType.DateTime,16);
        /* campo: Suggerita*/
        x.Parameters.Add("Suggerita",System.Data.SqlDbType.Bit,2);
        /* campo: Integrativa*/
        x.Parameters.Add("Integrativa",System.Data.SqlDbType.Bit,2);
        /* campo: Ricovero*/
        x.Parameters.Add("Ricovero",System.Data.SqlDbType.Bit,2);
        /* campo: Altre*/
        x.Parameters.Add("Altre",System.Data.SqlDbType.Bit,2);
        /* campo: Reddito*/
        x.Parameters.Add("Reddito",System.Data.SqlDbType.Bit,2);
        /* campo: Esenzione*/
        x.Parameters.Add("Esenzione",System.Data.SqlDbType.VarChar,15);
        /* campo: Quantità*/
        x.Parameters.Add("Quantità",System.Data.SqlDbType.Int,4);
        /* campo: TipoPresc*/
        x.Parameters.Add("TipoPresc",System.Data.SqlDbType.VarChar,1);
        /* campo: CodPresc*/
        x.Parameters.Add("CodPresc",System.Data.SqlDbType.VarChar,10);
        /* campo: Descrizione*/
        x.Parameters.Add("Descrizione",System.Data.SqlDbType.VarChar,255);
        /* campo: Diagnosi*/
        x.Parameters.Add("Diagnosi",System.Data.SqlDbType.VarChar,255);
        /* campo: Dosaggio*/
        x.Parameters.Add("Dosaggio",System.Data.SqlDbType.VarChar,100);
        /* campo: Classe*/
        x.Parameters.Add("Classe",System.Data.SqlDbType.VarChar,3);
        /* campo: FlagStampa*/
        x.Parameters.Add("FlagStampa",System.Data.SqlDbType.Bit,2);
        /* campo: Esito*/
        x.Parameters.Add("Esito",System.Data.SqlDbType.VarChar,4);
        /* campo: Ricetta*/
        x.Parameters.Add("Ricetta",System.Data.SqlDbType.Int,4);
        /* campo: Prezzo*/
        x.Parameters.Add("Prezzo",System.Data.SqlDbType.Float,8);
        /* campo: MedPresc*/
        x.Parameters.Add("MedPresc",System.Data.SqlDbType.VarChar,6);
        /* campo: USER_UPDATE*/
        x.Parameters.Add("USER_UPDATE",System.Data.SqlDbType.VarChar,6);
        /* campo: Urgenza*/
        x.Parameters.Add("Urgenza",System.Data.SqlDbType.VarChar,1);
        /* campo: CodBarreUno*/
        x.Parameters.Add("CodBarreUno",System.Data.SqlDbType.VarChar,5);
        /* campo: CodBarreDue*/
        x.Parameters.Add("CodBarreDue",System.Data.SqlDbType.VarChar,10);
        /* campo: protocolloSAC*/
        x.Parameters.Add("protocolloSAC",System.Data.SqlDbType.VarChar,23);
        /* campo: dataAccoglienza*/
        x.Parameters.Add("dataAccoglienza",System.Data.SqlDbType.DateTime,16);
        /* campo: CodiceExtra*/
        x.Parameters.Add("CodiceExtra",System.Data.SqlDbType.VarChar,2147483647);
        /* campo: NotaAIFA*/
        x.Parameters.Add("NotaAIFA",System.Data.SqlDbType.VarChar,30);
        /* campo: MotPrescr*/
        x.Parameters.Add("MotPrescr",System.Data.SqlDbType.VarChar,2147483647);
        /* campo: UID*/
        x.Parameters.Add("UID",System.Data.SqlDbType.UniqueIdentifier,16);
        /* campo: TipoAccesso*/
        x.Parameters.Add("TipoAccesso",System.Data.SqlDbType.VarChar,255);
        /* campo: CodATC*/
        x.Parameters.Add("CodATC",System.Data.SqlDbType.VarChar,15);
        /* campo: CodFormato*/
        x.Parameters.Add("CodFormato",System.Data.SqlDbType.VarChar,10);
        /* campo: CodPAtt*/
        x.Parameters.Add("CodPAtt",System.Data.SqlDbType.VarChar,10);
        /* campo: AggiuntivoUno*/
        x.Parameters.Add("AggiuntivoUno",System.Data.SqlDbType.VarChar,255);
        /* campo: AggiuntivoDue*/
        x.Parameters.Add("AggiuntivoDue",System.Data.SqlDbType.VarChar,255);
        /* campo: AggiuntivoTre*/
        x.Parameters.Add("AggiuntivoTre",System.Data.SqlDbType.VarChar,2147483647);
        // Each item value goes through database.CheckNull together with the same string
        // "-1232356"; what CheckNull returns for that pair is decided in the database helper.
        // These assignments must come after the Parameters.Add calls above, because indexing
        // Parameters by a name that has not been added throws.
        x.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
        x.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        x.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
        x.Parameters["Suggerita"].Value = database.CheckNull(item.suggerita, "-1232356");
        x.Parameters["Integrativa"].Value = database.CheckNull(item.integrativa, "-1232356");
        x.Parameters["Ricovero"].Value = database.CheckNull(item.ricovero, "-1232356");
        x.Parameters["Altre"].Value = database.CheckNull(item.altre, "-1232356");
        x.Parameters["Reddito"].Value = database.CheckNull(item.reddito, "-1232356");
        x.Parameters["Esenzione"].Value = database.CheckNull(item.esenzione, "-1232356");
        x.Parameters["Quantità"].Value = database.CheckNull(item.quantità, "-1232356");
        x.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc, "-1232356");
        x.Parameters["CodPresc"].Value = database.CheckNull(item.codpresc, "-1232356");
        x.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
        x.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
        x.Parameters["Dosaggio"].Value = database.CheckNull(item.dosaggio, "-1232356");
        x.Parameters["Classe"].Value = database.CheckNull(item.classe, "-1232356");
        x.Parameters["FlagStampa"].Value = database.CheckNull(item.flagstampa, "-1232356");
        x.Parameters["Esito"].Value = database.CheckNull(item.esito, "-1232356");
        x.Parameters["Ricetta"].Value = database.CheckNull(item.ricetta, "-1232356");
        x.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
        x.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
        // USER_UPDATE does not come from the item. It always records Global.CodiceMedicoLogin as
        // it stands at the moment of saving, in a VarChar parameter of size 6.
        x.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        x.Parameters["Urgenza"].Value = database.CheckNull(item.urgenza, "-1232356");
        x.Parameters["CodBarreUno"].Value = database.CheckNull(item.codbarreuno, "-1232356");
        x.Parameters["CodBarreDue"].Value = database.CheckNull(item.codbarredue, "-1232356");
        x.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
        x.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
        x.Parameters["CodiceExtra"].Value = database.CheckNull(item.codiceextra, "-1232356");
        x.Parameters["NotaAIFA"].Value = database.CheckNull(item.notaaifa, "-1232356");
        x.Parameters["MotPrescr"].Value = database.CheckNull(item.motprescr, "-1232356");
        // The UID is written exactly as the item holds it. Through base_Salva, this call is
        // reached only after base_getItem found no row with this UID.
        x.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        x.Parameters["TipoAccesso"].Value = database.CheckNull(item.tipoaccesso, "-1232356");
        x.Parameters["CodATC"].Value = database.CheckNull(item.codatc, "-1232356");
        x.Parameters["CodFormato"].Value = database.CheckNull(item.codformato, "-1232356");
        x.Parameters["CodPAtt"].Value = database.CheckNull(item.codpatt, "-1232356");
        x.Parameters["AggiuntivoUno"].Value = database.CheckNull(item.aggiuntivouno, "-1232356");
        x.Parameters["AggiuntivoDue"].Value = database.CheckNull(item.aggiuntivodue, "-1232356");
        x.Parameters["AggiuntivoTre"].Value = database.CheckNull(item.aggiuntivotre, "-1232356");

        // The method returns true when database.Execute returns a nonzero value, the same test
        // that base_elimina and modifica use.
        return database.Execute(ref x) != 0;
    }
	
        /// <summary>
        /// modifica generici elemento sulla tabella PrescCancellate
        /// </summary>
        /// <param name="item">passare il valore del campo item</param>
        /// <returns>true se il record è stato modificato, false se non è stata modificata</returns>
    private bool modifica(dati_PrescCancellate item)
    {
        // The SET list is the insert's column list without UID. UID appears only in the WHERE
        // clause, so an update can never change a row's UID. TIME_UPDATE and TIME_SINC are
        // refreshed from GETDATE() again. Every listed column is set from the item on each call,
        // so the item should carry the full row (for example, one read with base_getItem and then
        // edited), not just the fields that changed.
        System.Data.SqlClient.SqlCommand x = new System.Data.SqlClient.SqlCommand(@"update [PrescCancellate] SET 
				[Pr] = @Pr, [Codice] = @Codice, [Data] = @Data, [Suggerita] = @Suggerita, [Integrativa] = @Integrativa, [Ricovero] = @Ricovero, [Altre] = @Altre, [Reddito] = @Reddito, [Esenzione] = @Esenzione, [Quantità] = @Quantità, [TipoPresc] = @TipoPresc, [CodPresc] = @CodPresc, [Descrizione] = @Descrizione, [Diagnosi] = @Diagnosi, [Dosaggio] = @Dosaggio, [Classe] = @Classe, [FlagStampa] = @FlagStampa, [Esito] = @Esito, [Ricetta] = @Ricetta, [Prezzo] = @Prezzo, [MedPresc] = @MedPresc, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [Urgenza] = @Urgenza, [CodBarreUno] = @CodBarreUno, [CodBarreDue] = @CodBarreDue, [protocolloSAC] = @protocolloSAC, [dataAccoglienza] = @dataAccoglienza, [CodiceExtra] = @CodiceExtra, [NotaAIFA] = @NotaAIFA, [MotPrescr] = @MotPrescr, [TipoAccesso] = @TipoAccesso, [CodATC] = @CodATC, [CodFormato] = @CodFormato, [CodPAtt] = @CodPAtt, [AggiuntivoUno] = @AggiuntivoUno, [AggiuntivoDue] = @AggiuntivoDue, [AggiuntivoTre] = @AggiuntivoTre, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");

        /* campo: Pr*/
        x.Parameters.Add("Pr",System.Data.SqlDbType.Int,4);
        /* campo: Codice*/
        x.Parameters.Add("Codice",System.Data.SqlDbType.VarChar,16);
        /* campo: Data*/
        x.Parameters.Add("Data",System.Data.SqlDbType.DateTime,16);
        /* campo: Suggerita*/
        x.Parameters.Add("Suggerita",System.Data.SqlDbType.Bit,2);
        /* campo: Integrativa*/
        x.Parameters.Add("Integrativa",System.Data.SqlDbType.Bit,2);
        /* campo: Ricovero*/
        x.Parameters.Add("Ricovero",System.Data.SqlDbType.Bit,2);
        /* campo: Altre*/
        x.Parameters.Add("Altre",System.Data.SqlDbType.Bit,2);
        /* campo: Reddito*/
        x.Parameters.Add("Reddito",System.Data.SqlDbType.Bit,2);
        /* campo: Esenzione*/
        x.Parameters.Add("Esenzione",System.Data.SqlDbType.VarChar,15);
        /* campo: Quantità*/
        x.Parameters.Add("Quantità",System.Data.SqlDbType.Int,4);
        /* campo: TipoPresc*/
        x.Parameters.Add("TipoPresc",System.Data.SqlDbType.VarChar,1);
        /* campo: CodPresc*/
        x.Parameters.Add("CodPresc",System.Data.SqlDbType.VarChar,10);
        /* campo: Descrizione*/
        x.Parameters.Add("Descrizione",System.Data.SqlDbType.VarChar,255);
        /* campo: Diagnosi*/
        x.Parameters.Add("Diagnosi",System.Data.SqlDbType.VarChar,255);
        /* campo: Dosaggio*/
        x.Parameters.Add("Dosaggio",System.Data.SqlDbType.VarChar,100);
        /* campo: Classe*/
        x.Parameters.Add("Classe",System.Data.SqlDbType.VarChar,3);
        /* campo: FlagStampa*/
        x.Parameters.Add("FlagStampa",System.Data.SqlDbType.Bit,2);
        /* campo: Esito*/
        x.Parameters.Add("Esito",System.Data.SqlDbType.VarChar,4);
        /* campo: Ricetta*/
        x.Parameters.Add("Ricetta",System.Data.SqlDbType.Int,4);
        /* campo: Prezzo*/
        x.Parameters.Add("Prezzo",System.Data.SqlDbType.Float,8);
        /* campo: MedPresc*/
        x.Parameters.Add("MedPresc",System.Data.SqlDbType.VarChar,6);
        /* campo: USER_UPDATE*/
        x.Parameters.Add("USER_UPDATE",System.Data.SqlDbType.VarChar,6);
        /* campo: Urgenza*/
        x.Parameters.Add("Urgenza",System.Data.SqlDbType.VarChar,1);
        /* campo: CodBarreUno*/
        x.Parameters.Add("CodBarreUno",System.Data.SqlDbType.VarChar,5);
        /* campo: CodBarreDue*/
        x.Parameters.Add("CodBarreDue",System.Data.SqlDbType.VarChar,10);
        /* campo: protocolloSAC*/
        x.Parameters.Add("protocolloSAC",System.Data.SqlDbType.VarChar,23);
        /* campo: dataAccoglienza*/
        x.Parameters.Add("dataAccoglienza",System.Data.SqlDbType.DateTime,16);
        /* campo: CodiceExtra*/
        x.Parameters.Add("CodiceExtra",System.Data.SqlDbType.VarChar,2147483647);
        /* campo: NotaAIFA*/
        x.Parameters.Add("NotaAIFA",System.Data.SqlDbType.VarChar,30);
        /* campo: MotPrescr*/
        x.Parameters.Add("MotPrescr",System.Data.SqlDbType.VarChar,2147483647);
        /* campo: UID*/
        x.Parameters.Add("UID",System.Data.SqlDbType.UniqueIdentifier,16);
        /* campo: TipoAccesso*/
        x.Parameters.Add("TipoAccesso",System.Data.SqlDbType.VarChar,255);
        /* campo: CodATC*/
        x.Parameters.Add("CodATC",System.Data.SqlDbType.VarChar,15);
        /* campo: CodFormato*/
        x.Parameters.Add("CodFormato",System.Data.SqlDbType.VarChar,10);
        /* campo: CodPAtt*/
        x.Parameters.Add("CodPAtt",System.Data.SqlDbType.VarChar,10);
        /* campo: AggiuntivoUno*/
        x.Parameters.Add("AggiuntivoUno",System.Data.SqlDbType.VarChar,255);
        /* campo: AggiuntivoDue*/
        x.Parameters.Add("AggiuntivoDue",System.Data.SqlDbType.VarChar,255);
        /* campo: AggiuntivoTre*/
        x.Parameters.Add("AggiuntivoTre",System.Data.SqlDbType.VarChar,2147483647);
        // As in inserisci, the item values here are assigned through
        // database.CheckNull.
        x.Parameters["Pr"].Value = database.CheckNull(item.pr, "-1232356");
        // The parameter order here does not matter, because values are matched to the SQL text by
        // name, not by position.
        x.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        x.Parameters["Data"].Value = database.CheckNull(item.data, "-1232356");
        x.Parameters["Suggerita"].Value = database.CheckNull(item.suggerita, "-1232356");
        x.Parameters["Integrativa"].Value = database.CheckNull(item.integrativa, "-1232356");
        x.Parameters["Ricovero"].Value = database.CheckNull(item.ricovero, "-1232356");
        x.Parameters["Altre"].Value = database.CheckNull(item.altre, "-1232356");
        x.Parameters["Reddito"].Value = database.CheckNull(item.reddito, "-1232356");
        x.Parameters["Esenzione"].Value = database.CheckNull(item.esenzione, "-1232356");
        x.Parameters["Quantità"].Value = database.CheckNull(item.quantità, "-1232356");
        x.Parameters["TipoPresc"].Value = database.CheckNull(item.tipopresc, "-1232356");
        x.Parameters["CodPresc"].Value = database.CheckNull(item.codpresc, "-1232356");
        x.Parameters["Descrizione"].Value = database.CheckNull(item.descrizione, "-1232356");
        x.Parameters["Diagnosi"].Value = database.CheckNull(item.diagnosi, "-1232356");
        x.Parameters["Dosaggio"].Value = database.CheckNull(item.dosaggio, "-1232356");
        x.Parameters["Classe"].Value = database.CheckNull(item.classe, "-1232356");
        x.Parameters["FlagStampa"].Value = database.CheckNull(item.flagstampa, "-1232356");
        x.Parameters["Esito"].Value = database.CheckNull(item.esito, "-1232356");
        x.Parameters["Ricetta"].Value = database.CheckNull(item.ricetta, "-1232356");
        x.Parameters["Prezzo"].Value = database.CheckNull(item.prezzo, "-1232356");
        x.Parameters["MedPresc"].Value = database.CheckNull(item.medpresc, "-1232356");
        // As in inserisci, the last editor is recorded as the logged-in code in
        // Global.CodiceMedicoLogin.
        x.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        x.Parameters["Urgenza"].Value = database.CheckNull(item.urgenza, "-1232356");
        x.Parameters["CodBarreUno"].Value = database.CheckNull(item.codbarreuno, "-1232356");
        x.Parameters["CodBarreDue"].Value = database.CheckNull(item.codbarredue, "-1232356");
        x.Parameters["protocolloSAC"].Value = database.CheckNull(item.protocollosac, "-1232356");
        x.Parameters["dataAccoglienza"].Value = database.CheckNull(item.dataaccoglienza, "-1232356");
        x.Parameters["CodiceExtra"].Value = database.CheckNull(item.codiceextra, "-1232356");
        x.Parameters["NotaAIFA"].Value = database.CheckNull(item.notaaifa, "-1232356");
        x.Parameters["MotPrescr"].Value = database.CheckNull(item.motprescr, "-1232356");
        // Here the UID value only selects the row to update. If no row has that UID, the update
        // changes nothing.
        x.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        x.Parameters["TipoAccesso"].Value = database.CheckNull(item.tipoaccesso, "-1232356");
        x.Parameters["CodATC"].Value = database.CheckNull(item.codatc, "-1232356");
        x.Parameters["CodFormato"].Value = database.CheckNull(item.codformato, "-1232356");
        x.Parameters["CodPAtt"].Value = database.CheckNull(item.codpatt, "-1232356");
        x.Parameters["AggiuntivoUno"].Value = database.CheckNull(item.aggiuntivouno, "-1232356");
        x.Parameters["AggiuntivoDue"].Value = database.CheckNull(item.aggiuntivodue, "-1232356");
        x.Parameters["AggiuntivoTre"].Value = database.CheckNull(item.aggiuntivotre, "-1232356");

        // A zero result from database.Execute gives false, which base_Salva passes straight on to
        // its caller.
        return database.Execute(ref x) != 0;
    }
	
	
        /// <summary>
        /// funzione generica per la creazione di un elemento dati_PrescCancellate da una  DataRow
        /// </summary>
        /// <param name="dr">passare il valore del campo dr</param>
        /// <returns>restituisce un dati_PrescCancellate con i dati contenuti nella DataRow</returns>
    private dati_PrescCancellate drToDataField(System.Data.DataRow dr)
    {
        // The object is built column by column. Numeric, bit and date columns are copied only when
        // they are not DBNull; otherwise the property keeps whatever value a new
        // dati_PrescCancellate starts with. For example, a row with NULL Prezzo leaves prezzo
        // untouched.
        dati_PrescCancellate x = new dati_PrescCancellate();
        if(dr["Pr"] != System.DBNull.Value)
        {
            // Convert.ToInt32 turns the boxed column value into the int that the property holds.
            x.pr = System.Convert.ToInt32(dr["Pr"]);
        }
        
        // String columns skip the DBNull test because DBNull.ToString() returns an empty string. A
        // NULL Codice therefore becomes "" rather than null, and the same holds for every string
        // column below.
        x.codice =  dr["Codice"].ToString();
        if(dr["Data"] != System.DBNull.Value)
        {
            x.data = System.Convert.ToDateTime(dr["Data"]);
        }
        
        if(dr["Suggerita"] != System.DBNull.Value)
        {
            // Bit columns are read with Convert.ToBoolean, matching the Bit parameters used when
            // writing Suggerita and the other flags.
            x.suggerita = System.Convert.ToBoolean(dr["Suggerita"]);
        }
        
        if(dr["Integrativa"] != System.DBNull.Value)
        {
            x.integrativa = System.Convert.ToBoolean(dr["Integrativa"]);
        }
        
        if(dr["Ricovero"] != System.DBNull.Value)
        {
            x.ricovero = System.Convert.ToBoolean(dr["Ricovero"]);
        }
        
        if(dr["Altre"] != System.DBNull.Value)
        {
            x.altre = System.Convert.ToBoolean(dr["Altre"]);
        }
        
        if(dr["Reddito"] != System.DBNull.Value)
        {
            x.reddito = System.Convert.ToBoolean(dr["Reddito"]);
        }
        
        x.esenzione =  dr["Esenzione"].ToString();
        if(dr["Quantità"] != System.DBNull.Value)
        {
            x.quantità = System.Convert.ToInt32(dr["Quantità"]);
        }
        
        x.tipopresc =  dr["TipoPresc"].ToString();
        x.codpresc =  dr["CodPresc"].ToString();
        x.descrizione =  dr["Descrizione"].ToString();
        x.diagnosi =  dr["Diagnosi"].ToString();
        x.dosaggio =  dr["Dosaggio"].ToString();
        x.classe =  dr["Classe"].ToString();
        if(dr["FlagStampa"] != System.DBNull.Value)
        {
            x.flagstampa = System.Convert.ToBoolean(dr["FlagStampa"]);
        }
        
        x.esito =  dr["Esito"].ToString();
        if(dr["Ricetta"] != System.DBNull.Value)
        {
            x.ricetta = System.Convert.ToInt32(dr["Ricetta"]);
        }
        
        if(dr["Prezzo"] != System.DBNull.Value)
        {
            x.prezzo = System.Convert.ToDouble(dr["Prezzo"]);
        }
        
        x.medpresc =  dr["MedPresc"].ToString();
        x.urgenza =  dr["Urgenza"].ToString();
        x.codbarreuno =  dr["CodBarreUno"].ToString();
        x.codbarredue =  dr["CodBarreDue"].ToString();
        x.protocollosac =  dr["protocolloSAC"].ToString();
        if(dr["dataAccoglienza"] != System.DBNull.Value)
        {
            // A NULL dataAccoglienza is skipped like the other nullable dates, so the property is
            // not set from the row.
            x.dataaccoglienza = System.Convert.ToDateTime(dr["dataAccoglienza"]);
        }
        
        x.codiceextra =  dr["CodiceExtra"].ToString();
        x.notaaifa =  dr["NotaAIFA"].ToString();
        x.motprescr =  dr["MotPrescr"].ToString();
        if(dr["UID"] != System.DBNull.Value)
        {
            // The Guid is rebuilt by parsing its string form. Guid.Parse accepts the format that
            // Guid.ToString produces, so the round trip gives back the same value.
            x.uid = System.Guid.Parse(dr["UID"].ToString());
        }
        
        x.tipoaccesso =  dr["TipoAccesso"].ToString();
        x.codatc =  dr["CodATC"].ToString();
        x.codformato =  dr["CodFormato"].ToString();
        x.codpatt =  dr["CodPAtt"].ToString();
        x.aggiuntivouno =  dr["AggiuntivoUno"].ToString();
        x.aggiuntivodue =  dr["AggiuntivoDue"].ToString();
        x.aggiuntivotre =  dr["AggiuntivoTre"].ToString();
        
        return x;
    }
	
	        /// <summary>
        /// funzione generica per il salvataggio di un dati_PrescCancellate
        /// </summary>
        /// <param name="item">passare il valore del campo item</param>
        /// <returns>restituisce true in caso di modifica\inserimento, false in caso di validazione fallita</returns>
    protected bool base_Salva(dati_PrescCancellate item)
    {
        // Validation runs before any database call, so an invalid item returns false without
        // touching the table. A write whose Execute returns zero also yields false, so a false
        // result alone does not say which of the two happened.
        if(!item.IsValid())
        {
            return false;
        }
        // Whether the row exists is decided by reading it back by UID: no row means insert, any
        // row means update. For example, an item read with base_getItem and then edited finds its
        // own UID and goes to modifica, while an item with a new Guid goes to inserisci. This
        // costs one extra select before every write.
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
