/*
 * Reads, saves and deletes rows of the SchedeReportisticaDiabetologica table through the database
 * helper, always using parameterized commands and mapping each result row into a
 * dati_SchedeReportisticaDiabetologica. A row is identified by the triple Anno, Revisione and CF.
 * Those three values drive the lookup, the delete, and the WHERE clause of the update. base_Salva
 * is the single write entry point: it checks the item, asks base_getItem whether that key already
 * exists, and then calls the private inserisci or modifica. Each read path funnels through
 * drToDataField, so a column added to the table has to be handled there, in both SQL texts and in
 * the property list of the data class.
 */
using ADP.Database.Utilities;
using ADP.Database;
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Derived classes reach these operations through the protected base_ methods. The insert, update
/// and row-mapping helpers stay private, so the only way to write is through base_Salva.
/// </summary>
public abstract class SchedeReportisticaDiabetologicaBase
{
    /// <summary>
    /// Deletes the rows matching the Anno/Revisione/CF key. It returns true when database.Execute
    /// reports a nonzero result, and false when nothing matched, for example for a CF that is not
    /// in the table.
    /// </summary>
    protected bool base_elimina(int anno, int revisione, string cf)
    {
        SqlCommand sqlCmd = new SqlCommand(@"delete from [SchedeReportisticaDiabetologica] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");




        // CF is declared as VarChar of size 16, the same size used in every other command here, so
        // the key is sent with one consistent type everywhere.
        sqlCmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("CF", SqlDbType.VarChar, 16);

        sqlCmd.Parameters["Anno"].Value = anno;
        sqlCmd.Parameters["Revisione"].Value = revisione;
        sqlCmd.Parameters["CF"].Value = cf;

        return database.Execute(ref sqlCmd) != 0;
    }


    /// <summary>
    /// Looks up a record by its Anno/Revisione/CF key and returns null when no row matches.
    /// base_Salva depends on that null to choose between insert and update.
    /// </summary>
    protected dati_SchedeReportisticaDiabetologica base_getItem(int anno, int revisione, string cf)
    {
        SqlCommand sqlCmd = new SqlCommand(@"select * from [SchedeReportisticaDiabetologica] 
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");




        sqlCmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("CF", SqlDbType.VarChar, 16);

        sqlCmd.Parameters["Anno"].Value = anno;
        sqlCmd.Parameters["Revisione"].Value = revisione;
        sqlCmd.Parameters["CF"].Value = cf;

        DataTable dt = database.getDataTableFromCmd(ref sqlCmd);
        dati_SchedeReportisticaDiabetologica item = null;
        // Only the first row is mapped. If the key ever matched more than one row, the rest would
        // be ignored.
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }
        return item;
    }

    protected List<dati_SchedeReportisticaDiabetologica> base_getList(int codice)
    {
        // The constant "WHERE 1=1" lets optional filters be appended with a leading AND, whether
        // or not any filter is present.
        SqlCommand sqlCmd = new SqlCommand(@"select * from [SchedeReportisticaDiabetologica] 
				WHERE 1=1 ");

        if (codice.ToString() != "" && codice.ToString() != "-1")
        {
            // The parameter is added only inside this branch, together with the clause that uses
            // it, so the unfiltered query carries no unused parameter.
            sqlCmd.CommandText += " AND [SchedeReportisticaDiabetologica].Codice = @codice";
            sqlCmd.Parameters.Add("codice", SqlDbType.Int, 4);
            sqlCmd.Parameters["codice"].Value = codice;
        }

        DataTable dt = database.getDataTableFromCmd(ref sqlCmd);
        List<dati_SchedeReportisticaDiabetologica> items = new List<dati_SchedeReportisticaDiabetologica>();

        foreach (DataRow dr in dt.Rows)
            items.Add(drToDataField(dr));

        return items;
    }

    /// <summary>
    /// Inserts a new row built from the item. It is reached only through base_Salva after the key
    /// lookup found nothing, and it returns true on a nonzero result from database.Execute.
    /// </summary>
    private bool inserisci(dati_SchedeReportisticaDiabetologica item)
    {
        // TIME_UPDATE and TIME_SINC are filled by the server with GETDATE() rather than from the
        // item, so both record the database server's clock at insert time.
        SqlCommand sqlCmd = new SqlCommand(@"insert into [SchedeReportisticaDiabetologica] ([Codice], [DataCompilazione], [Anno], [Revisione], [Gestione], [TerapiaUno], [TerapiaDue], [TerapiaAltro], [TIME_UPDATE], [USER_UPDATE], [ICD9CM], [FUMO], [F0], [F1], [F2], [F3], [A0], [A1], [A2], [A3], [A4], [A5], [A6], [A7], [A8], [A9], [HB], [LDL], [CircAdd], [DataPT], [DataRPT], [DataHB], [DataLDL], [DataCircAdd], [CF], [TIME_SINC])
				  VALUES (@Codice, @DataCompilazione, @Anno, @Revisione, @Gestione, @TerapiaUno, @TerapiaDue, @TerapiaAltro, GETDATE(), @USER_UPDATE, @ICD9CM, @FUMO, @F0, @F1, @F2, @F3, @A0, @A1, @A2, @A3, @A4, @A5, @A6, @A7, @A8, @A9, @HB, @LDL, @CircAdd, @DataPT, @DataRPT, @DataHB, @DataLDL, @DataCircAdd, @CF, GETDATE())");




        // The parameter names must match the @ placeholders in the SQL text one for one. A column
        // added to the INSERT needs both an Add call here and a value assignment below.
        sqlCmd.Parameters.Add("Codice", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("Gestione", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("TerapiaUno", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("TerapiaDue", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("TerapiaAltro", SqlDbType.VarChar, int.MaxValue);
        sqlCmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        sqlCmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 15);
        sqlCmd.Parameters.Add("FUMO", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F0", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F1", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F2", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F3", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A0", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A1", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A2", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A3", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A4", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A5", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A6", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A7", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A8", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A9", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("HB", SqlDbType.VarChar, 10);
        sqlCmd.Parameters.Add("LDL", SqlDbType.VarChar, 10);
        sqlCmd.Parameters.Add("CircAdd", SqlDbType.VarChar, 10);
        sqlCmd.Parameters.Add("DataPT", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataRPT", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataHB", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataLDL", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataCircAdd", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("CF", SqlDbType.VarChar, 16);

        // Every item value is passed through database.CheckNull with the same second argument,
        // before being sent to the database.
        sqlCmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        sqlCmd.Parameters["DataCompilazione"].Value = database.CheckNull(item.datacompilazione, "-1232356");
        sqlCmd.Parameters["Anno"].Value = database.CheckNull(item.anno, "-1232356");
        sqlCmd.Parameters["Revisione"].Value = database.CheckNull(item.revisione, "-1232356");
        sqlCmd.Parameters["Gestione"].Value = database.CheckNull(item.gestione, "-1232356");
        sqlCmd.Parameters["TerapiaUno"].Value = database.CheckNull(item.terapiauno, "-1232356");
        sqlCmd.Parameters["TerapiaDue"].Value = database.CheckNull(item.terapiadue, "-1232356");
        sqlCmd.Parameters["TerapiaAltro"].Value = database.CheckNull(item.terapiaaltro, "-1232356");
        // The updating user comes from Global.CodiceMedicoLogin, not from the item, so whatever
        // the caller put in the item cannot set who made the change.
        sqlCmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        sqlCmd.Parameters["ICD9CM"].Value = database.CheckNull(item.icd9cm, "-1232356");
        sqlCmd.Parameters["FUMO"].Value = database.CheckNull(item.fumo, "-1232356");
        sqlCmd.Parameters["F0"].Value = database.CheckNull(item.f0, "-1232356");
        sqlCmd.Parameters["F1"].Value = database.CheckNull(item.f1, "-1232356");
        sqlCmd.Parameters["F2"].Value = database.CheckNull(item.f2, "-1232356");
        sqlCmd.Parameters["F3"].Value = database.CheckNull(item.f3, "-1232356");
        sqlCmd.Parameters["A0"].Value = database.CheckNull(item.a0, "-1232356");
        sqlCmd.Parameters["A1"].Value = database.CheckNull(item.a1, "-1232356");
        sqlCmd.Parameters["A2"].Value = database.CheckNull(item.a2, "-1232356");
        sqlCmd.Parameters["A3"].Value = database.CheckNull(item.a3, "-1232356");
        sqlCmd.Parameters["A4"].Value = database.CheckNull(item.a4, "-1232356");
        sqlCmd.Parameters["A5"].Value = database.CheckNull(item.a5, "-1232356");
        sqlCmd.Parameters["A6"].Value = database.CheckNull(item.a6, "-1232356");
        sqlCmd.Parameters["A7"].Value = database.CheckNull(item.a7, "-1232356");
        sqlCmd.Parameters["A8"].Value = database.CheckNull(item.a8, "-1232356");
        sqlCmd.Parameters["A9"].Value = database.CheckNull(item.a9, "-1232356");
        sqlCmd.Parameters["HB"].Value = database.CheckNull(item.hb, "-1232356");
        sqlCmd.Parameters["LDL"].Value = database.CheckNull(item.ldl, "-1232356");
        sqlCmd.Parameters["CircAdd"].Value = database.CheckNull(item.circadd, "-1232356");
        sqlCmd.Parameters["DataPT"].Value = database.CheckNull(item.datapt, "-1232356");
        sqlCmd.Parameters["DataRPT"].Value = database.CheckNull(item.datarpt, "-1232356");
        sqlCmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
        sqlCmd.Parameters["DataLDL"].Value = database.CheckNull(item.dataldl, "-1232356");
        sqlCmd.Parameters["DataCircAdd"].Value = database.CheckNull(item.datacircadd, "-1232356");
        sqlCmd.Parameters["CF"].Value = database.CheckNull(item.cf, "-1232356");

        return database.Execute(ref sqlCmd) != 0;
    }

    /// <summary>
    /// Updates the row that has the item's Anno, Revisione and CF. Those three appear only in the
    /// WHERE clause, so this method can never change a record's key. Saving an item with a
    /// different key produces an insert through base_Salva instead.
    /// </summary>
    private bool modifica(dati_SchedeReportisticaDiabetologica item)
    {
        // TIME_UPDATE and TIME_SINC are refreshed with the server clock on every update, in the
        // same way as on insert.
        SqlCommand sqlCmd = new SqlCommand(@"update [SchedeReportisticaDiabetologica] SET 
				[Codice] = @Codice, [DataCompilazione] = @DataCompilazione, [Gestione] = @Gestione, [TerapiaUno] = @TerapiaUno, [TerapiaDue] = @TerapiaDue, [TerapiaAltro] = @TerapiaAltro, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [ICD9CM] = @ICD9CM, [FUMO] = @FUMO, [F0] = @F0, [F1] = @F1, [F2] = @F2, [F3] = @F3, [A0] = @A0, [A1] = @A1, [A2] = @A2, [A3] = @A3, [A4] = @A4, [A5] = @A5, [A6] = @A6, [A7] = @A7, [A8] = @A8, [A9] = @A9, [HB] = @HB, [LDL] = @LDL, [CircAdd] = @CircAdd, [DataPT] = @DataPT, [DataRPT] = @DataRPT, [DataHB] = @DataHB, [DataLDL] = @DataLDL, [DataCircAdd] = @DataCircAdd, TIME_SINC = GETDATE()
				WHERE [Anno] = @Anno AND [Revisione] = @Revisione AND [CF] = @CF");




        sqlCmd.Parameters.Add("Codice", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("DataCompilazione", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("Anno", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("Revisione", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("Gestione", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("TerapiaUno", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("TerapiaDue", SqlDbType.Int, 4);
        sqlCmd.Parameters.Add("TerapiaAltro", SqlDbType.VarChar, int.MaxValue);
        sqlCmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        sqlCmd.Parameters.Add("ICD9CM", SqlDbType.VarChar, 15);
        sqlCmd.Parameters.Add("FUMO", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F0", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F1", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F2", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("F3", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A0", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A1", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A2", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A3", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A4", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A5", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A6", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A7", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A8", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("A9", SqlDbType.Bit, 2);
        sqlCmd.Parameters.Add("HB", SqlDbType.VarChar, 10);
        sqlCmd.Parameters.Add("LDL", SqlDbType.VarChar, 10);
        sqlCmd.Parameters.Add("CircAdd", SqlDbType.VarChar, 10);
        sqlCmd.Parameters.Add("DataPT", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataRPT", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataHB", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataLDL", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("DataCircAdd", SqlDbType.DateTime, 16);
        sqlCmd.Parameters.Add("CF", SqlDbType.VarChar, 16);

        // Unlike in inserisci, these values are assigned to the parameters directly. Only the five
        // date fields further down go through database.CheckNull.
        sqlCmd.Parameters["Codice"].Value = item.codice;
        sqlCmd.Parameters["DataCompilazione"].Value = item.datacompilazione;
        sqlCmd.Parameters["Anno"].Value = item.anno;
        sqlCmd.Parameters["Revisione"].Value = item.revisione;
        sqlCmd.Parameters["Gestione"].Value = item.gestione;
        sqlCmd.Parameters["TerapiaUno"].Value = item.terapiauno;
        sqlCmd.Parameters["TerapiaDue"].Value = item.terapiadue;
        sqlCmd.Parameters["TerapiaAltro"].Value = item.terapiaaltro;
        sqlCmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        sqlCmd.Parameters["ICD9CM"].Value = item.icd9cm;
        sqlCmd.Parameters["FUMO"].Value = item.fumo;
        sqlCmd.Parameters["F0"].Value = item.f0;
        sqlCmd.Parameters["F1"].Value = item.f1;
        sqlCmd.Parameters["F2"].Value = item.f2;
        sqlCmd.Parameters["F3"].Value = item.f3;
        sqlCmd.Parameters["A0"].Value = item.a0;
        sqlCmd.Parameters["A1"].Value = item.a1;
        sqlCmd.Parameters["A2"].Value = item.a2;
        sqlCmd.Parameters["A3"].Value = item.a3;
        sqlCmd.Parameters["A4"].Value = item.a4;
        sqlCmd.Parameters["A5"].Value = item.a5;
        sqlCmd.Parameters["A6"].Value = item.a6;
        sqlCmd.Parameters["A7"].Value = item.a7;
        sqlCmd.Parameters["A8"].Value = item.a8;
        sqlCmd.Parameters["A9"].Value = item.a9;
        sqlCmd.Parameters["HB"].Value = item.hb;
        sqlCmd.Parameters["LDL"].Value = item.ldl;
        sqlCmd.Parameters["CircAdd"].Value = item.circadd;
        // The optional dates DataPT, DataRPT, DataHB, DataLDL and DataCircAdd go through
        // database.CheckNull with the same argument that inserisci uses.
        sqlCmd.Parameters["DataPT"].Value = database.CheckNull(item.datapt, "-1232356");
        sqlCmd.Parameters["DataRPT"].Value = database.CheckNull(item.datarpt, "-1232356");
        sqlCmd.Parameters["DataHB"].Value = database.CheckNull(item.datahb, "-1232356");
        sqlCmd.Parameters["DataLDL"].Value = database.CheckNull(item.dataldl, "-1232356");
        sqlCmd.Parameters["DataCircAdd"].Value = database.CheckNull(item.datacircadd, "-1232356");
        sqlCmd.Parameters["CF"].Value = item.cf;

        // The result is true when database.Execute reports a nonzero result. No row matching the
        // key gives false.
        return database.Execute(ref sqlCmd) != 0;
    }

    /// <summary>
    /// Builds a data object from one result row by reading columns by name. It is shared by
    /// base_getItem and base_getList, so both return identically shaped objects. Every column named
    /// here must be present in the "select *" result, or the indexer throws.
    /// </summary>
    private dati_SchedeReportisticaDiabetologica drToDataField(DataRow dr)
    {
        dati_SchedeReportisticaDiabetologica item = new dati_SchedeReportisticaDiabetologica();

        // Numeric, boolean and date columns are read only when not DBNull. A null column leaves
        // the property at its default instead of making Convert throw, so codice stays 0 and the
        // dates stay at DateTime's default value.
        if (dr["Codice"] != DBNull.Value)
        {
            item.codice = Convert.ToInt32(dr["Codice"]);
        }
        if (dr["DataCompilazione"] != DBNull.Value)
        {
            item.datacompilazione = Convert.ToDateTime(dr["DataCompilazione"]);
        }
        if (dr["Anno"] != DBNull.Value)
        {
            item.anno = Convert.ToInt32(dr["Anno"]);
        }
        if (dr["Revisione"] != DBNull.Value)
        {
            item.revisione = Convert.ToInt32(dr["Revisione"]);
        }
        if (dr["Gestione"] != DBNull.Value)
        {
            item.gestione  = Convert.ToInt32(dr["Gestione"]);
        }
        if (dr["TerapiaUno"] != DBNull.Value)
        {
            item.terapiauno = Convert.ToInt32(dr["TerapiaUno"]);
        }
        if (dr["TerapiaDue"] != DBNull.Value)
        {
            item.terapiadue = Convert.ToInt32(dr["TerapiaDue"]);
        }
        // Text columns are read with ToString and no DBNull check, so these properties are never
        // left null by this method.
        item.terapiaaltro = dr["TerapiaAltro"].ToString();
        item.icd9cm   = dr["ICD9CM"].ToString();
        if (dr["FUMO"] != DBNull.Value)
        {
            // Bit columns become bool. A null FUMO leaves fumo false, which cannot be told apart
            // from a stored false.
            item.fumo  = Convert.ToBoolean(dr["FUMO"]);
        }
        if (dr["F0"] != DBNull.Value)
        {
            item.f0  = Convert.ToBoolean(dr["F0"]);
        }
        if (dr["F1"] != DBNull.Value)
        {
            item.f1  = Convert.ToBoolean(dr["F1"]);
        }
        if (dr["F2"] != DBNull.Value)
        {
            item.f2  = Convert.ToBoolean(dr["F2"]);
        }
        if (dr["F3"] != DBNull.Value)
        {
            item.f3  = Convert.ToBoolean(dr["F3"]);
        }
        if (dr["A0"] != DBNull.Value)
        {
            item.a0  = Convert.ToBoolean(dr["A0"]);
        }
        if (dr["A1"] != DBNull.Value)
        {
            item.a1  = Convert.ToBoolean(dr["A1"]);
        }
        if (dr["A2"] != DBNull.Value)
        {
            item.a2  = Convert.ToBoolean(dr["A2"]);
        }
        if (dr["A3"] != DBNull.Value)
        {
            item.a3  = Convert.ToBoolean(dr["A3"]);
        }
        if (dr["A4"] != DBNull.Value)
        {
            item.a4  = Convert.ToBoolean(dr["A4"]);
        }
        if (dr["A5"] != DBNull.Value)
        {
            item.a5  = Convert.ToBoolean(dr["A5"]);
        }
        if (dr["A6"] != DBNull.Value)
        {
            item.a6  = Convert.ToBoolean(dr["A6"]);
        }
        if (dr["A7"] != DBNull.Value)
        {
            item.a7  = Convert.ToBoolean(dr["A7"]);
        }
        if (dr["A8"] != DBNull.Value)
        {
            item.a8  = Convert.ToBoolean(dr["A8"]);
        }
        if (dr["A9"] != DBNull.Value)
        {
            item.a9  = Convert.ToBoolean(dr["A9"]);
        }
        // HB, LDL and CircAdd are kept as strings here, matching their VarChar(10) parameters in
        // the insert and update.
        item.hb = dr["HB"].ToString();
        item.ldl  = dr["LDL"].ToString();
        item.circadd = dr["CircAdd"].ToString();
        if (dr["DataPT"] != DBNull.Value)
        {
            item.datapt = Convert.ToDateTime(dr["DataPT"]);
        }
        if (dr["DataRPT"] != DBNull.Value)
        {
            item.datarpt = Convert.ToDateTime(dr["DataRPT"]);
        }
        if (dr["DataHB"] != DBNull.Value)
        {
            item.datahb = Convert.ToDateTime(dr["DataHB"]);
        }
        if (dr["DataLDL"] != DBNull.Value)
        {
            item.dataldl = Convert.ToDateTime(dr["DataLDL"]);
        }
        if (dr["DataCircAdd"] != DBNull.Value)
        {
            item.datacircadd = Convert.ToDateTime(dr["DataCircAdd"]);
        }
        // CF is read back as text and, with anno and revisione, forms the key that base_Salva uses
        // to look the record up again.
        item.cf   = dr["CF"].ToString();

        return item;
    }

    /// <summary>
    /// Saves the item in three steps: it validates it, checks for an existing row with the same
    /// key, then inserts or updates. It returns false without touching the database when IsValid
    /// fails, and otherwise returns the result of the write.
    /// </summary>
    protected bool base_Salva(dati_SchedeReportisticaDiabetologica item)
    {
        if (!item.IsValid())
            return false;

        // The existence check and the write are two separate commands. A new key is inserted, and
        // an existing key gets all its non-key columns overwritten.
        if (base_getItem(item.anno, item.revisione, item.cf) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}
