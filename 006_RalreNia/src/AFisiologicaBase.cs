/*
 * Reads and writes rows of the AFisiologica table, keyed by Codice, and converts them to and from
 * dati_AFisiologica objects. Each method builds a parameterised SqlCommand and passes it by ref to
 * the database helper. Reads go through getDataTableFromCmd, and every returned row is mapped by
 * drToDataField. Writes go through Execute, and a nonzero result is reported as true. base_Salva
 * is the write entry point: it checks IsValid, looks the Codice up with base_getItem, then calls
 * inserisci or modifica, and both writes stamp TIME_UPDATE and TIME_SINC with the server's
 * GETDATE() and USER_UPDATE with Global.CodiceMedicoLogin.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using System.Data;

/// <summary>
/// Abstract, so it is reached only through a subclass; all its members are protected or private,
/// and callers outside the hierarchy see only what that subclass exposes.
/// </summary>
public abstract class AFisiologicaBase
{
    // elimina dalla tabella
    protected bool base_elimina(string codice)
    {
        // Removes every row whose Codice equals the argument, so if Codice is not unique all
        // matching rows go in this one statement.
        SqlCommand c = new SqlCommand(@"delete from [AFisiologica] 
				WHERE [Codice] = @Codice");

        c.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
        c.Parameters["Codice"].Value = codice;

        // True for any nonzero value from database.Execute, false for zero.
        return (database.Execute(ref c)) != 0;
    }

    protected dati_AFisiologica base_getItem(string codice)
    {
        // Fetches one record by Codice; returns null when no row matches, and base_Salva relies on
        // that null to choose an insert over an update.
        SqlCommand c = new SqlCommand(@"select * from [AFisiologica] 
				WHERE [Codice] = @Codice");
        c.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
        c.Parameters["Codice"].Value = codice;
        System.Data.DataTable dt = database.getDataTableFromCmd(ref c);

        dati_AFisiologica item = null;
        // Only the first row is mapped; with duplicate Codice values the others are ignored, and
        // which one comes first is not fixed because the query has no ORDER BY.
        if (dt.Rows.Count > 0)
        {
            item = drToDataField(dt.Rows[0]);
        }

        return item;
    }

    /// <summary>
    /// Lists the rows whose Codice equals the argument. A null argument, empty text or "-1"
    /// applies no filter and returns the whole table.
    /// </summary>
    protected List<dati_AFisiologica> base_getList(string codice)
    {
        // WHERE 1=1 is always true, so the optional filter below can be appended as an AND clause
        // whether or not it is used.
        SqlCommand c = new SqlCommand(@"select * from [AFisiologica] 
				WHERE 1=1 ");

        // The "-1" test is a plain text comparison: exactly "-1" skips the filter, but " -1" or
        // "-01" are used as a filter value like any other.
        if (codice != null && codice.ToString() != "" && codice.ToString() != "-1")
        {
            // The term is bound as a parameter and Codice must equal it. Example: "12" matches neither
            // "A123" nor "120".
            c.CommandText += " AND [AFisiologica].Codice = @codice";
            // VarChar of size 16, the same width used for Codice in the other methods, so a longer
            // term is cut to 16 characters when sent.
            c.Parameters.Add("codice", System.Data.SqlDbType.VarChar, 16);
            c.Parameters["codice"].Value = codice;
        }
        System.Data.DataTable dt = database.getDataTableFromCmd(ref c);

        // With no matching rows the result is an empty list, never null; items follow the row
        // order of the returned DataTable.
        List<dati_AFisiologica> list = new List<dati_AFisiologica>();
        foreach (System.Data.DataRow dr in dt.Rows)
        {
            list.Add(drToDataField(dr));
        }

        return list;
    }

    // inserisce nella tabella
    private bool inserisci(dati_AFisiologica item)
    {
        // The column list and the VALUES list run in the same order. [E/D] and [DescE/D] need
        // brackets because of the slash and bind to @ED and @DescED. The three audit columns take
        // GETDATE() and the login code, never values from item.
        SqlCommand c = new SqlCommand(@"insert into [AFisiologica] ([Codice], [E/D], [DescE/D], [Peso], [Malformazioni], [Diuresi], [Alvo], [Digestione], [DescDiu], [DescAlvo], [DescDig], [EtaMes], [Regolare], [DescReg], [EtaMen], [Gravidanze], [DescGrav], [Figli], [Terapeutici], [Spontanei], [DescAborti], [Note], [Orali], [Altri], [DescOrali], [DescAltri], [PapTest], [Mammografia], [DescPap], [DescMam], [Descmeno], [Allattamento], [ServizioMil], [TIME_UPDATE], [USER_UPDATE], [TIME_SINC])
				  VALUES (@Codice, @ED, @DescED, @Peso, @Malformazioni, @Diuresi, @Alvo, @Digestione, @DescDiu, @DescAlvo, @DescDig, @EtaMes, @Regolare, @DescReg, @EtaMen, @Gravidanze, @DescGrav, @Figli, @Terapeutici, @Spontanei, @DescAborti, @Note, @Orali, @Altri, @DescOrali, @DescAltri, @PapTest, @Mammografia, @DescPap, @DescMam, @Descmeno, @Allattamento, @ServizioMil, GETDATE(), @USER_UPDATE, GETDATE())");

        // Each Add fixes type and size first: text fields are VarChar with their own width, flags
        // Bit, counts and ages Int, PapTest and Mammografia DateTime. Values are then set by
        // looking each parameter up by name, so the names here must match those below exactly.
        c.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
        c.Parameters.Add("ED", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescED", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Peso", System.Data.SqlDbType.VarChar, 20);
        c.Parameters.Add("Malformazioni", System.Data.SqlDbType.VarChar, 70);
        c.Parameters.Add("Diuresi", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("Alvo", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("Digestione", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescDiu", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescAlvo", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescDig", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("EtaMes", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Regolare", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescReg", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("EtaMen", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Gravidanze", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("DescGrav", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Figli", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Terapeutici", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Spontanei", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("DescAborti", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Note", System.Data.SqlDbType.VarChar, 100);
        c.Parameters.Add("Orali", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("Altri", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescOrali", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescAltri", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("PapTest", System.Data.SqlDbType.DateTime, 16);
        c.Parameters.Add("Mammografia", System.Data.SqlDbType.DateTime, 16);
        c.Parameters.Add("DescPap", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescMam", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Descmeno", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Allattamento", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("ServizioMil", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
        // Codice, the key that modifica and base_getItem match on, goes through CheckNull like
        // every other field, with the same second argument throughout.
        c.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        c.Parameters["ED"].Value = database.CheckNull(item.ed, "-1232356");
        c.Parameters["DescED"].Value = database.CheckNull(item.desced, "-1232356");
        c.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
        c.Parameters["Malformazioni"].Value = database.CheckNull(item.malformazioni, "-1232356");
        c.Parameters["Diuresi"].Value = database.CheckNull(item.diuresi, "-1232356");
        c.Parameters["Alvo"].Value = database.CheckNull(item.alvo, "-1232356");
        c.Parameters["Digestione"].Value = database.CheckNull(item.digestione, "-1232356");
        c.Parameters["DescDiu"].Value = database.CheckNull(item.descdiu, "-1232356");
        c.Parameters["DescAlvo"].Value = database.CheckNull(item.descalvo, "-1232356");
        c.Parameters["DescDig"].Value = database.CheckNull(item.descdig, "-1232356");
        c.Parameters["EtaMes"].Value = database.CheckNull(item.etames, "-1232356");
        c.Parameters["Regolare"].Value = database.CheckNull(item.regolare, "-1232356");
        c.Parameters["DescReg"].Value = database.CheckNull(item.descreg, "-1232356");
        c.Parameters["EtaMen"].Value = database.CheckNull(item.etamen, "-1232356");
        c.Parameters["Gravidanze"].Value = database.CheckNull(item.gravidanze, "-1232356");
        c.Parameters["DescGrav"].Value = database.CheckNull(item.descgrav, "-1232356");
        c.Parameters["Figli"].Value = database.CheckNull(item.figli, "-1232356");
        c.Parameters["Terapeutici"].Value = database.CheckNull(item.terapeutici, "-1232356");
        c.Parameters["Spontanei"].Value = database.CheckNull(item.spontanei, "-1232356");
        c.Parameters["DescAborti"].Value = database.CheckNull(item.descaborti, "-1232356");
        c.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
        c.Parameters["Orali"].Value = database.CheckNull(item.orali, "-1232356");
        c.Parameters["Altri"].Value = database.CheckNull(item.altri, "-1232356");
        c.Parameters["DescOrali"].Value = database.CheckNull(item.descorali, "-1232356");
        c.Parameters["DescAltri"].Value = database.CheckNull(item.descaltri, "-1232356");
        c.Parameters["PapTest"].Value = database.CheckNull(item.paptest, "-1232356");
        c.Parameters["Mammografia"].Value = database.CheckNull(item.mammografia, "-1232356");
        c.Parameters["DescPap"].Value = database.CheckNull(item.descpap, "-1232356");
        c.Parameters["DescMam"].Value = database.CheckNull(item.descmam, "-1232356");
        c.Parameters["Descmeno"].Value = database.CheckNull(item.descmeno, "-1232356");
        c.Parameters["Allattamento"].Value = database.CheckNull(item.allattamento, "-1232356");
        c.Parameters["ServizioMil"].Value = database.CheckNull(item.serviziomil, "-1232356");
        // USER_UPDATE is not taken from item but from Global.CodiceMedicoLogin, sent as VarChar of
        // size 6.
        c.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        // As in base_elimina, success means database.Execute returned nonzero.
        return (database.Execute(ref c)) != 0;
    }

    // modifica il record nella tabella
    private bool modifica(dati_AFisiologica item)
    {
        // Overwrites every data column of the rows matching Codice with item's values, empty ones
        // included. Codice itself is not in the SET list, so this method cannot change a record's
        // key.
        SqlCommand c = new SqlCommand(@"update [AFisiologica] SET 
				[E/D] = @ED, [DescE/D] = @DescED, [Peso] = @Peso, [Malformazioni] = @Malformazioni, [Diuresi] = @Diuresi, [Alvo] = @Alvo, [Digestione] = @Digestione, [DescDiu] = @DescDiu, [DescAlvo] = @DescAlvo, [DescDig] = @DescDig, [EtaMes] = @EtaMes, [Regolare] = @Regolare, [DescReg] = @DescReg, [EtaMen] = @EtaMen, [Gravidanze] = @Gravidanze, [DescGrav] = @DescGrav, [Figli] = @Figli, [Terapeutici] = @Terapeutici, [Spontanei] = @Spontanei, [DescAborti] = @DescAborti, [Note] = @Note, [Orali] = @Orali, [Altri] = @Altri, [DescOrali] = @DescOrali, [DescAltri] = @DescAltri, [PapTest] = @PapTest, [Mammografia] = @Mammografia, [DescPap] = @DescPap, [DescMam] = @DescMam, [Descmeno] = @Descmeno, [Allattamento] = @Allattamento, [ServizioMil] = @ServizioMil, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, TIME_SINC = GETDATE()
				WHERE [Codice] = @Codice");

        // Names, types and sizes are identical to those in inserisci, so a column added to one
        // statement has to be added to both.
        c.Parameters.Add("Codice", System.Data.SqlDbType.VarChar, 16);
        c.Parameters.Add("ED", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescED", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Peso", System.Data.SqlDbType.VarChar, 20);
        c.Parameters.Add("Malformazioni", System.Data.SqlDbType.VarChar, 70);
        c.Parameters.Add("Diuresi", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("Alvo", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("Digestione", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescDiu", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescAlvo", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescDig", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("EtaMes", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Regolare", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescReg", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("EtaMen", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Gravidanze", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("DescGrav", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Figli", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Terapeutici", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("Spontanei", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("DescAborti", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Note", System.Data.SqlDbType.VarChar, 100);
        c.Parameters.Add("Orali", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("Altri", System.Data.SqlDbType.Bit, 2);
        c.Parameters.Add("DescOrali", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescAltri", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("PapTest", System.Data.SqlDbType.DateTime, 16);
        c.Parameters.Add("Mammografia", System.Data.SqlDbType.DateTime, 16);
        c.Parameters.Add("DescPap", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("DescMam", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Descmeno", System.Data.SqlDbType.VarChar, 50);
        c.Parameters.Add("Allattamento", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("ServizioMil", System.Data.SqlDbType.Int, 4);
        c.Parameters.Add("USER_UPDATE", System.Data.SqlDbType.VarChar, 6);
        // As in inserisci, each field is bound through CheckNull with the same second argument.
        c.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        c.Parameters["ED"].Value = database.CheckNull(item.ed, "-1232356");
        c.Parameters["DescED"].Value = database.CheckNull(item.desced, "-1232356");
        c.Parameters["Peso"].Value = database.CheckNull(item.peso, "-1232356");
        c.Parameters["Malformazioni"].Value = database.CheckNull(item.malformazioni, "-1232356");
        c.Parameters["Diuresi"].Value = database.CheckNull(item.diuresi, "-1232356");
        c.Parameters["Alvo"].Value = database.CheckNull(item.alvo, "-1232356");
        c.Parameters["Digestione"].Value = database.CheckNull(item.digestione, "-1232356");
        c.Parameters["DescDiu"].Value = database.CheckNull(item.descdiu, "-1232356");
        c.Parameters["DescAlvo"].Value = database.CheckNull(item.descalvo, "-1232356");
        c.Parameters["DescDig"].Value = database.CheckNull(item.descdig, "-1232356");
        c.Parameters["EtaMes"].Value = database.CheckNull(item.etames, "-1232356");
        c.Parameters["Regolare"].Value = database.CheckNull(item.regolare, "-1232356");
        c.Parameters["DescReg"].Value = database.CheckNull(item.descreg, "-1232356");
        c.Parameters["EtaMen"].Value = database.CheckNull(item.etamen, "-1232356");
        c.Parameters["Gravidanze"].Value = database.CheckNull(item.gravidanze, "-1232356");
        c.Parameters["DescGrav"].Value = database.CheckNull(item.descgrav, "-1232356");
        c.Parameters["Figli"].Value = database.CheckNull(item.figli, "-1232356");
        c.Parameters["Terapeutici"].Value = database.CheckNull(item.terapeutici, "-1232356");
        c.Parameters["Spontanei"].Value = database.CheckNull(item.spontanei, "-1232356");
        c.Parameters["DescAborti"].Value = database.CheckNull(item.descaborti, "-1232356");
        c.Parameters["Note"].Value = database.CheckNull(item.note, "-1232356");
        c.Parameters["Orali"].Value = database.CheckNull(item.orali, "-1232356");
        c.Parameters["Altri"].Value = database.CheckNull(item.altri, "-1232356");
        c.Parameters["DescOrali"].Value = database.CheckNull(item.descorali, "-1232356");
        c.Parameters["DescAltri"].Value = database.CheckNull(item.descaltri, "-1232356");
        c.Parameters["PapTest"].Value = database.CheckNull(item.paptest, "-1232356");
        c.Parameters["Mammografia"].Value = database.CheckNull(item.mammografia, "-1232356");
        c.Parameters["DescPap"].Value = database.CheckNull(item.descpap, "-1232356");
        c.Parameters["DescMam"].Value = database.CheckNull(item.descmam, "-1232356");
        c.Parameters["Descmeno"].Value = database.CheckNull(item.descmeno, "-1232356");
        c.Parameters["Allattamento"].Value = database.CheckNull(item.allattamento, "-1232356");
        c.Parameters["ServizioMil"].Value = database.CheckNull(item.serviziomil, "-1232356");
        // Same audit stamp as inserisci: TIME_SINC is reset to GETDATE() on every update as well
        // as on insert.
        c.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;

        return (database.Execute(ref c)) != 0;
    }

    /// <summary>
    /// Builds a dati_AFisiologica from a row returned by select *, reading columns by name; a
    /// column missing from the table makes the DataRow indexer throw ArgumentException. Text
    /// columns use ToString, which turns DBNull into an empty string. Bit, int and datetime columns
    /// are assigned only when not DBNull, so a NULL leaves the field as a new dati_AFisiologica has
    /// it.
    /// </summary>
    private dati_AFisiologica drToDataField(DataRow dr)
    {
        dati_AFisiologica item = new dati_AFisiologica();
        // Codice is read with ToString like the text fields, so a NULL key would become an empty
        // string here.
        item.codice = dr["Codice"].ToString();
        // Example: a Bit column holding 1 gives true through Convert.ToBoolean, 0 gives false, and
        // NULL skips the assignment.
        if (dr["E/D"] != DBNull.Value) { item.ed = Convert.ToBoolean(dr["E/D"]); }
        item.desced = dr["DescE/D"].ToString();
        item.peso = dr["Peso"].ToString();
        item.malformazioni = dr["Malformazioni"].ToString();
        if (dr["Diuresi"] != DBNull.Value) { item.diuresi = Convert.ToBoolean(dr["Diuresi"]); }
        if (dr["Alvo"] != DBNull.Value) { item.alvo = Convert.ToBoolean(dr["Alvo"]); }
        if (dr["Digestione"] != DBNull.Value) { item.digestione = Convert.ToBoolean(dr["Digestione"]); }
        item.descdiu = dr["DescDiu"].ToString();
        item.descalvo = dr["DescAlvo"].ToString();
        item.descdig = dr["DescDig"].ToString();
        // Int columns use Convert.ToInt32 under the same DBNull guard.
        if (dr["EtaMes"] != DBNull.Value) { item.etames = Convert.ToInt32(dr["EtaMes"]); }
        if (dr["Regolare"] != DBNull.Value) { item.regolare = Convert.ToBoolean(dr["Regolare"]); }
        item.descreg = dr["DescReg"].ToString();
        if (dr["EtaMen"] != DBNull.Value) { item.etamen = Convert.ToInt32(dr["EtaMen"]); }
        if (dr["Gravidanze"] != DBNull.Value) { item.gravidanze = Convert.ToInt32(dr["Gravidanze"]); }
        item.descgrav = dr["DescGrav"].ToString();
        if (dr["Figli"] != DBNull.Value) { item.figli = Convert.ToInt32(dr["Figli"]); }
        if (dr["Terapeutici"] != DBNull.Value) { item.terapeutici = Convert.ToInt32(dr["Terapeutici"]); }
        if (dr["Spontanei"] != DBNull.Value) { item.spontanei = Convert.ToInt32(dr["Spontanei"]); }
        item.descaborti = dr["DescAborti"].ToString();
        item.note = dr["Note"].ToString();
        if (dr["Orali"] != DBNull.Value) { item.orali = Convert.ToBoolean(dr["Orali"]); }
        if (dr["Altri"] != DBNull.Value) { item.altri = Convert.ToBoolean(dr["Altri"]); }
        item.descorali = dr["DescOrali"].ToString();
        item.descaltri = dr["DescAltri"].ToString();
        // PapTest and Mammografia are the only date columns; NULL leaves them unset here instead
        // of filling in a date.
        if (dr["PapTest"] != DBNull.Value) { item.paptest = Convert.ToDateTime(dr["PapTest"]); }
        if (dr["Mammografia"] != DBNull.Value) { item.mammografia = Convert.ToDateTime(dr["Mammografia"]); }
        item.descpap = dr["DescPap"].ToString();
        item.descmam = dr["DescMam"].ToString();
        item.descmeno = dr["Descmeno"].ToString();
        if (dr["Allattamento"] != DBNull.Value) { item.allattamento = Convert.ToInt32(dr["Allattamento"]); }
        if (dr["ServizioMil"] != DBNull.Value) { item.serviziomil = Convert.ToInt32(dr["ServizioMil"]); }
        return item;
    }

    /// <summary>
    /// Returns false without touching the database when IsValid fails; otherwise the result is that
    /// of inserisci or modifica.
    /// </summary>
    protected bool base_Salva(dati_AFisiologica item)
    {
        if (item.IsValid() == false)
            return false;
        // Example: for codice "A1" with no stored row, base_getItem returns null and the item is
        // inserted; if a row exists, modifica overwrites it. Each save therefore runs one select
        // before its write.
        if (base_getItem(item.codice) == null)
            return inserisci(item);
        else
            return modifica(item);
    }
}
