/*
 * Stores and reads rows of the PedCalVacc table in SQL Server through parameterized commands run
 * by the database helper. A caller saves a dati_PedCalVacc through base_Salva, which checks
 * IsValid, looks the UID up with base_getItem and then runs either inserisci or modifica.
 * base_getItem and base_getList read rows and turn each DataRow into an item with drToDataField,
 * and base_elimina deletes by UID. inserisci, modifica and drToDataField name the same column set,
 * so a new column must be added to the SQL text, the parameter list, the value binding and the row
 * mapping together.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

/// <summary>
/// Shared data access for PedCalVacc rows. Its members are protected or private, so they are
/// reached only from a derived class. It declares no fields: every call builds a fresh SqlCommand
/// and hands it to database, so no state carries over from one call to the next and calls can be
/// made in any order.
/// </summary>
public abstract class PedCalVaccBase
{

    /// <summary>
    /// Deletes the row or rows whose UID equals uid. The result is true when database.Execute
    /// returns anything other than 0 and false when it returns 0; the caller gets no count, only
    /// this bool.
    /// </summary>
    protected bool base_elimina(Guid uid)
    {
        // The UID is bound as a parameter instead of being written into the SQL text, so the
        // statement text is identical for every call and the Guid never has to be formatted by
        // hand.
        SqlCommand cmd = new SqlCommand(@"delete from [PedCalVacc] 
				WHERE [UID] = @UID");
        // UniqueIdentifier is the SQL Server type that holds a .NET Guid, and 16 is the byte
        // length of a Guid, so the declared size matches the value exactly.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        // Execute takes the command by reference; only whether its return value is nonzero reaches
        // the caller.
        return database.Execute(ref cmd) != 0;
    }

    /// <summary>
    /// Fetches one record by UID and maps it through drToDataField. It returns null when no row
    /// matches, and base_Salva relies on exactly that null to choose between insert and update.
    /// When more than one row carries the same UID, only the first row the server returns is mapped
    /// and the others are ignored.
    /// </summary>
    protected dati_PedCalVacc base_getItem(Guid uid)
    {
        // select * brings back every column, and drToDataField reads columns by name, so every
        // column that drToDataField names has to exist in the table; a missing one makes the
        // DataRow indexer throw during mapping.
        SqlCommand cmd = new SqlCommand(@"select * from [PedCalVacc] 
				WHERE [UID] = @UID");
        // Same UniqueIdentifier parameter as in base_elimina, so a Guid that deletes a row is also
        // the Guid that finds it here.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters["UID"].Value = uid;
        // database.getDataTableFromCmd runs the command; the method then works only on the Rows of
        // the returned DataTable.
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        // Starts as null so that an empty result is reported as null rather than as an empty item
        // with default values.
        dati_PedCalVacc toReturn = null;
        // Zero rows skip the mapping and leave toReturn null; one or more rows map only Rows[0].
        if (dt.Rows.Count > 0)
        {
            toReturn = drToDataField(dt.Rows[0]);
        }
        return toReturn;
    }

    /// <summary>
    /// Lists records, optionally narrowed to one Codice. The result is never null; when
    /// nothing matches, an empty list is returned.
    /// </summary>
    protected List<dati_PedCalVacc> base_getList(string codice)
    {
        // WHERE 1=1 is always true, so the optional filter below can be appended with a plain AND
        // without first checking whether a WHERE clause is already there. With no filter the query
        // returns every row of the table.
        SqlCommand cmd = new SqlCommand(@"select * from [PedCalVacc] 
				WHERE 1=1 ");
        // Three inputs mean no filter: null, the empty string and "-1". Example: "-1" returns all
        // rows, while "A12" turns the query into WHERE 1=1 AND [PedCalVacc].Codice = @codice with
        // @codice set to "A12". Since codice is a string, codice.ToString() returns the same text,
        // so the checks compare the argument itself; " -1" with a leading space is not one of the
        // three and is used as a filter.
        if ((codice != null) && (codice.ToString() != "") && (codice.ToString() != "-1"))
        {
            // The search text stays a bound value and must equal Codice. For example, "123" matches
            // neither "A123" nor "1234".
            cmd.CommandText += " AND [PedCalVacc].Codice = @codice";
            // VarChar of size 16 matches the Codice parameter in inserisci and modifica. For
            // variable-length types SqlClient sends at most Size characters, so a search text
            // longer than 16 characters is shortened to its first 16 before the comparison.
            cmd.Parameters.Add("codice", SqlDbType.VarChar, 16);
            cmd.Parameters["codice"].Value = codice;
        }
        // No ORDER BY is given, so the list follows whatever order the server returns the rows in,
        // and that order is not fixed between calls.
        DataTable dt = database.getDataTableFromCmd(ref cmd);
        List<dati_PedCalVacc> toReturn = new List<dati_PedCalVacc>();
        // One item per row, in the order of dt.Rows; a row that cannot be mapped throws out of the
        // loop and no partial list is returned.
        foreach (DataRow dr in dt.Rows)
        {
            toReturn.Add(drToDataField(dr));
        }
        return toReturn;
    }

    /// <summary>
    /// Inserts a new row built from item. Only base_Salva calls it, after base_getItem has found no
    /// row for item.uid. It returns true when database.Execute returns a nonzero value. The
    /// command, its parameters and their values are built again on every call.
    /// </summary>
    private bool inserisci(dati_PedCalVacc item)
    {

        // Each column in the list is paired by position with the entry at the same place in
        // VALUES, so adding or moving a column means editing both lists at the same spot.
        // TIME_UPDATE and TIME_SINC take GETDATE() instead of a parameter, so both are set from
        // the server clock at the moment of the insert, not from the client or the item.
        SqlCommand cmd = new SqlCommand(@"insert into [PedCalVacc] ([UID], [Codice], [DTP3m], [DDTP3m], [DVDTP3m], [DTP5m], [DDTP5m], [DVDTP5m], [DTP11m], [DDTP11m], [DVDTP11m], [DTP6a], [DDTP6a], [DVDTP6a], [DTP15a], [DDTP15a], [DVDTP15a], [MPR13m], [DMPR13m], [DVMPR13m], [MPR4a], [DMPR4a], [DVMPR4a], [VAR13m], [DVAR13m], [DVVAR13m], [VAR4a], [DVAR4a], [DVVAR4a], [VAR15a], [DVAR15a], [DVVAR15a], [PCV3m], [DPCV3m], [DVPCV3m], [PCV5m], [DPCV5m], [DVPCV5m], [PCV11m], [DPCV11m], [DVPCV11m], [MENC13m], [DMENC13m], [DVMENC13m], [MENC15a], [DMENC15a], [DVMENC15a], [HPV12a], [DHPV12a], [DVHPV12a], [HPV15a], [DHPV15a], [DVHPV15a], [INF7m], [DINF7m], [DVINF7m], [INF11m], [DINF11m], [DVINF11m], [INF13m], [DINF13m], [DVINF13m], [INF4a], [DINF4a], [DVINF4a], [INF6a], [DINF6a], [DVINF6a], [ROTA3m], [DROTA3m], [DVROTA3m], [ROTA5m], [DROTA5m], [DVROTA5m], [ROTA6m], [DROTA6m], [DVROTA6m], [TIME_UPDATE], [USER_UPDATE], [DTP3mNome], [DTP5mNome], [DTP11mNome], [DTP6aNome], [DTP15aNome], [MPR13mNome], [MPR4aNome], [VAR13mNome], [VAR4aNome], [VAR15aNome], [PCV3mNome], [PCV5mNome], [PCV11mNome], [MENC13mNome], [MENC15aNome], [HPV12aNome], [HPV15aNome], [INF7mNome], [INF11mNome], [INF13mNome], [INF4aNome], [INF6aNome], [ROTA3mNome], [ROTA5mNome], [ROTA6mNome], [ROTA7m], [DROTA7m], [DVROTA7m], [ROTA7mNome], [MENB3m], [DMENB3m], [DVMENB3m], [MENB3mNome], [MENB5m], [DMENB5m], [DVMENB5m], [MENB5mNome], [MENB6m], [DMENB6m], [DVMENB6m], [MENB6mNome], [MENB13m], [DMENB13m], [DVMENB13m], [MENB13mNome], [TIME_SINC])
				  VALUES (@UID, @Codice, @DTP3m, @DDTP3m, @DVDTP3m, @DTP5m, @DDTP5m, @DVDTP5m, @DTP11m, @DDTP11m, @DVDTP11m, @DTP6a, @DDTP6a, @DVDTP6a, @DTP15a, @DDTP15a, @DVDTP15a, @MPR13m, @DMPR13m, @DVMPR13m, @MPR4a, @DMPR4a, @DVMPR4a, @VAR13m, @DVAR13m, @DVVAR13m, @VAR4a, @DVAR4a, @DVVAR4a, @VAR15a, @DVAR15a, @DVVAR15a, @PCV3m, @DPCV3m, @DVPCV3m, @PCV5m, @DPCV5m, @DVPCV5m, @PCV11m, @DPCV11m, @DVPCV11m, @MENC13m, @DMENC13m, @DVMENC13m, @MENC15a, @DMENC15a, @DVMENC15a, @HPV12a, @DHPV12a, @DVHPV12a, @HPV15a, @DHPV15a, @DVHPV15a, @INF7m, @DINF7m, @DVINF7m, @INF11m, @DINF11m, @DVINF11m, @INF13m, @DINF13m, @DVINF13m, @INF4a, @DINF4a, @DVINF4a, @INF6a, @DINF6a, @DVINF6a, @ROTA3m, @DROTA3m, @DVROTA3m, @ROTA5m, @DROTA5m, @DVROTA5m, @ROTA6m, @DROTA6m, @DVROTA6m, GETDATE(), @USER_UPDATE, @DTP3mNome, @DTP5mNome, @DTP11mNome, @DTP6aNome, @DTP15aNome, @MPR13mNome, @MPR4aNome, @VAR13mNome, @VAR4aNome, @VAR15aNome, @PCV3mNome, @PCV5mNome, @PCV11mNome, @MENC13mNome, @MENC15aNome, @HPV12aNome, @HPV15aNome, @INF7mNome, @INF11mNome, @INF13mNome, @INF4aNome, @INF6aNome, @ROTA3mNome, @ROTA5mNome, @ROTA6mNome, @ROTA7m, @DROTA7m, @DVROTA7m, @ROTA7mNome, @MENB3m, @DMENB3m, @DVMENB3m, @MENB3mNome, @MENB5m, @DMENB5m, @DVMENB5m, @MENB5mNome, @MENB6m, @DMENB6m, @DVMENB6m, @MENB6mNome, @MENB13m, @DMENB13m, @DVMENB13m, @MENB13mNome, GETDATE())");
        // Parameters are matched to the placeholders in the SQL text by name, and the value
        // assignments below also look them up by name, so the order in which they are added does
        // not have to follow the column order.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        // Columns come in groups of three that share a stem: an Int column (DTP3m), a DateTime
        // column with D in front (DDTP3m) and a DateTime column with DV in front (DVDTP3m). Every
        // stem from DTP3m through ROTA6m is declared this way, one group after another.
        cmd.Parameters.Add("DTP3m", SqlDbType.Int, 4);
        // For fixed-length types such as DateTime and Int, SqlClient ignores the size argument, so
        // the 16 given for DateTime and the 4 given for Int do not change what is sent.
        cmd.Parameters.Add("DDTP3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP11m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP6a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP15a", SqlDbType.DateTime, 16);
        // The MPR, VAR, PCV, MENC, HPV, INF and ROTA stems that follow use the same Int, D date
        // and DV date layout as DTP; only the stem and its suffix differ.
        cmd.Parameters.Add("MPR13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMPR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMPR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MPR4a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMPR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMPR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("VAR13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DVAR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVVAR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("VAR4a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DVAR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVVAR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("VAR15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DVAR15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVVAR15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PCV3m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DPCV3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVPCV3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PCV5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DPCV5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVPCV5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PCV11m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DPCV11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVPCV11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENC13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENC13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENC13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENC15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENC15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENC15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("HPV12a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DHPV12a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVHPV12a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("HPV15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DHPV15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVHPV15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF7m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF11m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF4a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF6a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA3m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA6m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA6m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA6m", SqlDbType.DateTime, 16);
        // USER_UPDATE is VarChar of size 6. Its value comes from Global.CodiceMedicoLogin further
        // down, not from item, and with this size at most its first 6 characters are sent.
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        // Every stem from DTP3m to ROTA6m also has a Nome text column of VarChar 255; these are
        // declared after USER_UPDATE because that is where they sit in the column list, though the
        // order here does not affect matching.
        cmd.Parameters.Add("DTP3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP11mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP6aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MPR13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MPR4aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VAR13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VAR4aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VAR15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PCV3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PCV5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PCV11mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENC13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENC15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("HPV12aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("HPV15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF7mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF11mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF4aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF6aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ROTA3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ROTA5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ROTA6mNome", SqlDbType.VarChar, 255);
        // From ROTA7m on, each stem declares its four columns together: the Int value, the D date,
        // the DV date and the Nome text. ROTA7m, MENB3m, MENB5m, MENB6m and MENB13m all follow
        // this four-column layout.
        cmd.Parameters.Add("ROTA7m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA7mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB3m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB6m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB6m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB6m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB6mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB13mNome", SqlDbType.VarChar, 255);
        // Every value from item passes through database.CheckNull with the same second argument
        // before it is bound. modifica binds the item's values the same way, so inserts and
        // updates store the same values.
        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        // Codice is the value that base_getList compares by exact equality when a filter is given.
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        // The DTP3m group is bound in the same Int, D date, DV date order in which it was
        // declared; each later group up to ROTA6m repeats this.
        cmd.Parameters["DTP3m"].Value = database.CheckNull(item.dtp3m, "-1232356");
        cmd.Parameters["DDTP3m"].Value = database.CheckNull(item.ddtp3m, "-1232356");
        cmd.Parameters["DVDTP3m"].Value = database.CheckNull(item.dvdtp3m, "-1232356");
        cmd.Parameters["DTP5m"].Value = database.CheckNull(item.dtp5m, "-1232356");
        cmd.Parameters["DDTP5m"].Value = database.CheckNull(item.ddtp5m, "-1232356");
        cmd.Parameters["DVDTP5m"].Value = database.CheckNull(item.dvdtp5m, "-1232356");
        cmd.Parameters["DTP11m"].Value = database.CheckNull(item.dtp11m, "-1232356");
        cmd.Parameters["DDTP11m"].Value = database.CheckNull(item.ddtp11m, "-1232356");
        cmd.Parameters["DVDTP11m"].Value = database.CheckNull(item.dvdtp11m, "-1232356");
        cmd.Parameters["DTP6a"].Value = database.CheckNull(item.dtp6a, "-1232356");
        cmd.Parameters["DDTP6a"].Value = database.CheckNull(item.ddtp6a, "-1232356");
        cmd.Parameters["DVDTP6a"].Value = database.CheckNull(item.dvdtp6a, "-1232356");
        cmd.Parameters["DTP15a"].Value = database.CheckNull(item.dtp15a, "-1232356");
        cmd.Parameters["DDTP15a"].Value = database.CheckNull(item.ddtp15a, "-1232356");
        cmd.Parameters["DVDTP15a"].Value = database.CheckNull(item.dvdtp15a, "-1232356");
        cmd.Parameters["MPR13m"].Value = database.CheckNull(item.mpr13m, "-1232356");
        cmd.Parameters["DMPR13m"].Value = database.CheckNull(item.dmpr13m, "-1232356");
        cmd.Parameters["DVMPR13m"].Value = database.CheckNull(item.dvmpr13m, "-1232356");
        cmd.Parameters["MPR4a"].Value = database.CheckNull(item.mpr4a, "-1232356");
        cmd.Parameters["DMPR4a"].Value = database.CheckNull(item.dmpr4a, "-1232356");
        cmd.Parameters["DVMPR4a"].Value = database.CheckNull(item.dvmpr4a, "-1232356");
        cmd.Parameters["VAR13m"].Value = database.CheckNull(item.var13m, "-1232356");
        cmd.Parameters["DVAR13m"].Value = database.CheckNull(item.dvar13m, "-1232356");
        cmd.Parameters["DVVAR13m"].Value = database.CheckNull(item.dvvar13m, "-1232356");
        cmd.Parameters["VAR4a"].Value = database.CheckNull(item.var4a, "-1232356");
        cmd.Parameters["DVAR4a"].Value = database.CheckNull(item.dvar4a, "-1232356");
        cmd.Parameters["DVVAR4a"].Value = database.CheckNull(item.dvvar4a, "-1232356");
        cmd.Parameters["VAR15a"].Value = database.CheckNull(item.var15a, "-1232356");
        cmd.Parameters["DVAR15a"].Value = database.CheckNull(item.dvar15a, "-1232356");
        cmd.Parameters["DVVAR15a"].Value = database.CheckNull(item.dvvar15a, "-1232356");
        cmd.Parameters["PCV3m"].Value = database.CheckNull(item.pcv3m, "-1232356");
        cmd.Parameters["DPCV3m"].Value = database.CheckNull(item.dpcv3m, "-1232356");
        cmd.Parameters["DVPCV3m"].Value = database.CheckNull(item.dvpcv3m, "-1232356");
        cmd.Parameters["PCV5m"].Value = database.CheckNull(item.pcv5m, "-1232356");
        cmd.Parameters["DPCV5m"].Value = database.CheckNull(item.dpcv5m, "-1232356");
        cmd.Parameters["DVPCV5m"].Value = database.CheckNull(item.dvpcv5m, "-1232356");
        cmd.Parameters["PCV11m"].Value = database.CheckNull(item.pcv11m, "-1232356");
        cmd.Parameters["DPCV11m"].Value = database.CheckNull(item.dpcv11m, "-1232356");
        cmd.Parameters["DVPCV11m"].Value = database.CheckNull(item.dvpcv11m, "-1232356");
        cmd.Parameters["MENC13m"].Value = database.CheckNull(item.menc13m, "-1232356");
        cmd.Parameters["DMENC13m"].Value = database.CheckNull(item.dmenc13m, "-1232356");
        cmd.Parameters["DVMENC13m"].Value = database.CheckNull(item.dvmenc13m, "-1232356");
        cmd.Parameters["MENC15a"].Value = database.CheckNull(item.menc15a, "-1232356");
        cmd.Parameters["DMENC15a"].Value = database.CheckNull(item.dmenc15a, "-1232356");
        cmd.Parameters["DVMENC15a"].Value = database.CheckNull(item.dvmenc15a, "-1232356");
        cmd.Parameters["HPV12a"].Value = database.CheckNull(item.hpv12a, "-1232356");
        cmd.Parameters["DHPV12a"].Value = database.CheckNull(item.dhpv12a, "-1232356");
        cmd.Parameters["DVHPV12a"].Value = database.CheckNull(item.dvhpv12a, "-1232356");
        cmd.Parameters["HPV15a"].Value = database.CheckNull(item.hpv15a, "-1232356");
        cmd.Parameters["DHPV15a"].Value = database.CheckNull(item.dhpv15a, "-1232356");
        cmd.Parameters["DVHPV15a"].Value = database.CheckNull(item.dvhpv15a, "-1232356");
        cmd.Parameters["INF7m"].Value = database.CheckNull(item.inf7m, "-1232356");
        cmd.Parameters["DINF7m"].Value = database.CheckNull(item.dinf7m, "-1232356");
        cmd.Parameters["DVINF7m"].Value = database.CheckNull(item.dvinf7m, "-1232356");
        cmd.Parameters["INF11m"].Value = database.CheckNull(item.inf11m, "-1232356");
        cmd.Parameters["DINF11m"].Value = database.CheckNull(item.dinf11m, "-1232356");
        cmd.Parameters["DVINF11m"].Value = database.CheckNull(item.dvinf11m, "-1232356");
        cmd.Parameters["INF13m"].Value = database.CheckNull(item.inf13m, "-1232356");
        cmd.Parameters["DINF13m"].Value = database.CheckNull(item.dinf13m, "-1232356");
        cmd.Parameters["DVINF13m"].Value = database.CheckNull(item.dvinf13m, "-1232356");
        cmd.Parameters["INF4a"].Value = database.CheckNull(item.inf4a, "-1232356");
        cmd.Parameters["DINF4a"].Value = database.CheckNull(item.dinf4a, "-1232356");
        cmd.Parameters["DVINF4a"].Value = database.CheckNull(item.dvinf4a, "-1232356");
        cmd.Parameters["INF6a"].Value = database.CheckNull(item.inf6a, "-1232356");
        cmd.Parameters["DINF6a"].Value = database.CheckNull(item.dinf6a, "-1232356");
        cmd.Parameters["DVINF6a"].Value = database.CheckNull(item.dvinf6a, "-1232356");
        cmd.Parameters["ROTA3m"].Value = database.CheckNull(item.rota3m, "-1232356");
        cmd.Parameters["DROTA3m"].Value = database.CheckNull(item.drota3m, "-1232356");
        cmd.Parameters["DVROTA3m"].Value = database.CheckNull(item.dvrota3m, "-1232356");
        cmd.Parameters["ROTA5m"].Value = database.CheckNull(item.rota5m, "-1232356");
        cmd.Parameters["DROTA5m"].Value = database.CheckNull(item.drota5m, "-1232356");
        cmd.Parameters["DVROTA5m"].Value = database.CheckNull(item.dvrota5m, "-1232356");
        cmd.Parameters["ROTA6m"].Value = database.CheckNull(item.rota6m, "-1232356");
        cmd.Parameters["DROTA6m"].Value = database.CheckNull(item.drota6m, "-1232356");
        cmd.Parameters["DVROTA6m"].Value = database.CheckNull(item.dvrota6m, "-1232356");
        // USER_UPDATE does not go through CheckNull and ignores the item altogether: the stored
        // value is whatever Global.CodiceMedicoLogin holds when the insert runs.
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        // The Nome values are bound in the same order as their declarations above, one per stem
        // from DTP3m to ROTA6m.
        cmd.Parameters["DTP3mNome"].Value = database.CheckNull(item.dtp3mnome, "-1232356");
        cmd.Parameters["DTP5mNome"].Value = database.CheckNull(item.dtp5mnome, "-1232356");
        cmd.Parameters["DTP11mNome"].Value = database.CheckNull(item.dtp11mnome, "-1232356");
        cmd.Parameters["DTP6aNome"].Value = database.CheckNull(item.dtp6anome, "-1232356");
        cmd.Parameters["DTP15aNome"].Value = database.CheckNull(item.dtp15anome, "-1232356");
        cmd.Parameters["MPR13mNome"].Value = database.CheckNull(item.mpr13mnome, "-1232356");
        cmd.Parameters["MPR4aNome"].Value = database.CheckNull(item.mpr4anome, "-1232356");
        cmd.Parameters["VAR13mNome"].Value = database.CheckNull(item.var13mnome, "-1232356");
        cmd.Parameters["VAR4aNome"].Value = database.CheckNull(item.var4anome, "-1232356");
        cmd.Parameters["VAR15aNome"].Value = database.CheckNull(item.var15anome, "-1232356");
        cmd.Parameters["PCV3mNome"].Value = database.CheckNull(item.pcv3mnome, "-1232356");
        cmd.Parameters["PCV5mNome"].Value = database.CheckNull(item.pcv5mnome, "-1232356");
        cmd.Parameters["PCV11mNome"].Value = database.CheckNull(item.pcv11mnome, "-1232356");
        cmd.Parameters["MENC13mNome"].Value = database.CheckNull(item.menc13mnome, "-1232356");
        cmd.Parameters["MENC15aNome"].Value = database.CheckNull(item.menc15anome, "-1232356");
        cmd.Parameters["HPV12aNome"].Value = database.CheckNull(item.hpv12anome, "-1232356");
        cmd.Parameters["HPV15aNome"].Value = database.CheckNull(item.hpv15anome, "-1232356");
        cmd.Parameters["INF7mNome"].Value = database.CheckNull(item.inf7mnome, "-1232356");
        cmd.Parameters["INF11mNome"].Value = database.CheckNull(item.inf11mnome, "-1232356");
        cmd.Parameters["INF13mNome"].Value = database.CheckNull(item.inf13mnome, "-1232356");
        cmd.Parameters["INF4aNome"].Value = database.CheckNull(item.inf4anome, "-1232356");
        cmd.Parameters["INF6aNome"].Value = database.CheckNull(item.inf6anome, "-1232356");
        cmd.Parameters["ROTA3mNome"].Value = database.CheckNull(item.rota3mnome, "-1232356");
        cmd.Parameters["ROTA5mNome"].Value = database.CheckNull(item.rota5mnome, "-1232356");
        cmd.Parameters["ROTA6mNome"].Value = database.CheckNull(item.rota6mnome, "-1232356");
        // The ROTA7m and MENB groups bind their four values together, in the same Int, D date, DV
        // date, Nome order used when they were declared.
        cmd.Parameters["ROTA7m"].Value = database.CheckNull(item.rota7m, "-1232356");
        cmd.Parameters["DROTA7m"].Value = database.CheckNull(item.drota7m, "-1232356");
        cmd.Parameters["DVROTA7m"].Value = database.CheckNull(item.dvrota7m, "-1232356");
        cmd.Parameters["ROTA7mNome"].Value = database.CheckNull(item.rota7mnome, "-1232356");
        cmd.Parameters["MENB3m"].Value = database.CheckNull(item.menb3m, "-1232356");
        cmd.Parameters["DMENB3m"].Value = database.CheckNull(item.dmenb3m, "-1232356");
        cmd.Parameters["DVMENB3m"].Value = database.CheckNull(item.dvmenb3m, "-1232356");
        cmd.Parameters["MENB3mNome"].Value = database.CheckNull(item.menb3mnome, "-1232356");
        cmd.Parameters["MENB5m"].Value = database.CheckNull(item.menb5m, "-1232356");
        cmd.Parameters["DMENB5m"].Value = database.CheckNull(item.dmenb5m, "-1232356");
        cmd.Parameters["DVMENB5m"].Value = database.CheckNull(item.dvmenb5m, "-1232356");
        cmd.Parameters["MENB5mNome"].Value = database.CheckNull(item.menb5mnome, "-1232356");
        cmd.Parameters["MENB6m"].Value = database.CheckNull(item.menb6m, "-1232356");
        cmd.Parameters["DMENB6m"].Value = database.CheckNull(item.dmenb6m, "-1232356");
        cmd.Parameters["DVMENB6m"].Value = database.CheckNull(item.dvmenb6m, "-1232356");
        cmd.Parameters["MENB6mNome"].Value = database.CheckNull(item.menb6mnome, "-1232356");
        cmd.Parameters["MENB13m"].Value = database.CheckNull(item.menb13m, "-1232356");
        cmd.Parameters["DMENB13m"].Value = database.CheckNull(item.dmenb13m, "-1232356");
        cmd.Parameters["DVMENB13m"].Value = database.CheckNull(item.dvmenb13m, "-1232356");
        cmd.Parameters["MENB13mNome"].Value = database.CheckNull(item.menb13mnome, "-1232356");
        // The whole insert is one statement, so either the row is written with all its columns or
        // nothing is written; the caller learns only the bool.
        return database.Execute(ref cmd) != 0;

    }
    /// <summary>
    /// Overwrites the stored columns of the row whose UID equals item.uid with the values from
    /// item. UID appears only in the WHERE clause and is never changed. Only base_Salva calls it,
    /// after base_getItem has found a row. It returns true when database.Execute returns a nonzero
    /// value.
    /// </summary>
    private bool modifica(dati_PedCalVacc item)
    {

        // Every data column is assigned, not only those that changed, so whatever CheckNull yields
        // for a field is written over the stored value. TIME_UPDATE and TIME_SINC are both reset
        // to GETDATE(), so an update refreshes the same two server-side stamps that an insert
        // sets.
        SqlCommand cmd = new SqlCommand(@"update [PedCalVacc] SET 
				[Codice] = @Codice, [DTP3m] = @DTP3m, [DDTP3m] = @DDTP3m, [DVDTP3m] = @DVDTP3m, [DTP5m] = @DTP5m, [DDTP5m] = @DDTP5m, [DVDTP5m] = @DVDTP5m, [DTP11m] = @DTP11m, [DDTP11m] = @DDTP11m, [DVDTP11m] = @DVDTP11m, [DTP6a] = @DTP6a, [DDTP6a] = @DDTP6a, [DVDTP6a] = @DVDTP6a, [DTP15a] = @DTP15a, [DDTP15a] = @DDTP15a, [DVDTP15a] = @DVDTP15a, [MPR13m] = @MPR13m, [DMPR13m] = @DMPR13m, [DVMPR13m] = @DVMPR13m, [MPR4a] = @MPR4a, [DMPR4a] = @DMPR4a, [DVMPR4a] = @DVMPR4a, [VAR13m] = @VAR13m, [DVAR13m] = @DVAR13m, [DVVAR13m] = @DVVAR13m, [VAR4a] = @VAR4a, [DVAR4a] = @DVAR4a, [DVVAR4a] = @DVVAR4a, [VAR15a] = @VAR15a, [DVAR15a] = @DVAR15a, [DVVAR15a] = @DVVAR15a, [PCV3m] = @PCV3m, [DPCV3m] = @DPCV3m, [DVPCV3m] = @DVPCV3m, [PCV5m] = @PCV5m, [DPCV5m] = @DPCV5m, [DVPCV5m] = @DVPCV5m, [PCV11m] = @PCV11m, [DPCV11m] = @DPCV11m, [DVPCV11m] = @DVPCV11m, [MENC13m] = @MENC13m, [DMENC13m] = @DMENC13m, [DVMENC13m] = @DVMENC13m, [MENC15a] = @MENC15a, [DMENC15a] = @DMENC15a, [DVMENC15a] = @DVMENC15a, [HPV12a] = @HPV12a, [DHPV12a] = @DHPV12a, [DVHPV12a] = @DVHPV12a, [HPV15a] = @HPV15a, [DHPV15a] = @DHPV15a, [DVHPV15a] = @DVHPV15a, [INF7m] = @INF7m, [DINF7m] = @DINF7m, [DVINF7m] = @DVINF7m, [INF11m] = @INF11m, [DINF11m] = @DINF11m, [DVINF11m] = @DVINF11m, [INF13m] = @INF13m, [DINF13m] = @DINF13m, [DVINF13m] = @DVINF13m, [INF4a] = @INF4a, [DINF4a] = @DINF4a, [DVINF4a] = @DVINF4a, [INF6a] = @INF6a, [DINF6a] = @DINF6a, [DVINF6a] = @DVINF6a, [ROTA3m] = @ROTA3m, [DROTA3m] = @DROTA3m, [DVROTA3m] = @DVROTA3m, [ROTA5m] = @ROTA5m, [DROTA5m] = @DROTA5m, [DVROTA5m] = @DVROTA5m, [ROTA6m] = @ROTA6m, [DROTA6m] = @DROTA6m, [DVROTA6m] = @DVROTA6m, TIME_UPDATE = GETDATE(), [USER_UPDATE] = @USER_UPDATE, [DTP3mNome] = @DTP3mNome, [DTP5mNome] = @DTP5mNome, [DTP11mNome] = @DTP11mNome, [DTP6aNome] = @DTP6aNome, [DTP15aNome] = @DTP15aNome, [MPR13mNome] = @MPR13mNome, [MPR4aNome] = @MPR4aNome, [VAR13mNome] = @VAR13mNome, [VAR4aNome] = @VAR4aNome, [VAR15aNome] = @VAR15aNome, [PCV3mNome] = @PCV3mNome, [PCV5mNome] = @PCV5mNome, [PCV11mNome] = @PCV11mNome, [MENC13mNome] = @MENC13mNome, [MENC15aNome] = @MENC15aNome, [HPV12aNome] = @HPV12aNome, [HPV15aNome] = @HPV15aNome, [INF7mNome] = @INF7mNome, [INF11mNome] = @INF11mNome, [INF13mNome] = @INF13mNome, [INF4aNome] = @INF4aNome, [INF6aNome] = @INF6aNome, [ROTA3mNome] = @ROTA3mNome, [ROTA5mNome] = @ROTA5mNome, [ROTA6mNome] = @ROTA6mNome, [ROTA7m] = @ROTA7m, [DROTA7m] = @DROTA7m, [DVROTA7m] = @DVROTA7m, [ROTA7mNome] = @ROTA7mNome, [MENB3m] = @MENB3m, [DMENB3m] = @DMENB3m, [DVMENB3m] = @DVMENB3m, [MENB3mNome] = @MENB3mNome, [MENB5m] = @MENB5m, [DMENB5m] = @DMENB5m, [DVMENB5m] = @DVMENB5m, [MENB5mNome] = @MENB5mNome, [MENB6m] = @MENB6m, [DMENB6m] = @DMENB6m, [DVMENB6m] = @DVMENB6m, [MENB6mNome] = @MENB6mNome, [MENB13m] = @MENB13m, [DMENB13m] = @DMENB13m, [DVMENB13m] = @DVMENB13m, [MENB13mNome] = @MENB13mNome, TIME_SINC = GETDATE()
				WHERE [UID] = @UID");
        // This parameter list matches the one in inserisci name for name and type for type; a
        // column added to one of the two commands has to be added to the other as well, or the two
        // write paths store different column sets.
        cmd.Parameters.Add("UID", SqlDbType.UniqueIdentifier, 16);
        cmd.Parameters.Add("Codice", SqlDbType.VarChar, 16);
        // Same three-column groups as in inserisci, from DTP3m through ROTA6m.
        cmd.Parameters.Add("DTP3m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP11m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP6a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DTP15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DDTP15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVDTP15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MPR13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMPR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMPR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MPR4a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMPR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMPR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("VAR13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DVAR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVVAR13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("VAR4a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DVAR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVVAR4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("VAR15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DVAR15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVVAR15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PCV3m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DPCV3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVPCV3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PCV5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DPCV5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVPCV5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("PCV11m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DPCV11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVPCV11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENC13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENC13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENC13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENC15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENC15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENC15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("HPV12a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DHPV12a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVHPV12a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("HPV15a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DHPV15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVHPV15a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF7m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF11m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF11m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF4a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF4a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("INF6a", SqlDbType.Int, 4);
        cmd.Parameters.Add("DINF6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVINF6a", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA3m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA6m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA6m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA6m", SqlDbType.DateTime, 16);
        // USER_UPDATE has size 6 here too, and like in inserisci its value comes from
        // Global.CodiceMedicoLogin.
        cmd.Parameters.Add("USER_UPDATE", SqlDbType.VarChar, 6);
        // The Nome columns keep the 255 size used by inserisci, so a name that fits on insert also
        // fits on update.
        cmd.Parameters.Add("DTP3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP11mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP6aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("DTP15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MPR13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MPR4aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VAR13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VAR4aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("VAR15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PCV3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PCV5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("PCV11mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENC13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENC15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("HPV12aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("HPV15aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF7mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF11mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF13mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF4aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("INF6aNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ROTA3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ROTA5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("ROTA6mNome", SqlDbType.VarChar, 255);
        // The ROTA7m and MENB groups are declared with four columns each, as in inserisci.
        cmd.Parameters.Add("ROTA7m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DROTA7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVROTA7m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("ROTA7mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB3m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB3m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB3mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB5m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB5m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB5mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB6m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB6m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB6m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB6mNome", SqlDbType.VarChar, 255);
        cmd.Parameters.Add("MENB13m", SqlDbType.Int, 4);
        cmd.Parameters.Add("DMENB13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("DVMENB13m", SqlDbType.DateTime, 16);
        cmd.Parameters.Add("MENB13mNome", SqlDbType.VarChar, 255);
        // Values go through the same CheckNull step that inserisci uses.
        cmd.Parameters["UID"].Value = database.CheckNull(item.uid, "-1232356");
        // Codice may be changed here, since it is just another SET column; base_getList will then
        // find the row under the new value.
        cmd.Parameters["Codice"].Value = database.CheckNull(item.codice, "-1232356");
        cmd.Parameters["DTP3m"].Value = database.CheckNull(item.dtp3m, "-1232356");
        cmd.Parameters["DDTP3m"].Value = database.CheckNull(item.ddtp3m, "-1232356");
        cmd.Parameters["DVDTP3m"].Value = database.CheckNull(item.dvdtp3m, "-1232356");
        cmd.Parameters["DTP5m"].Value = database.CheckNull(item.dtp5m, "-1232356");
        cmd.Parameters["DDTP5m"].Value = database.CheckNull(item.ddtp5m, "-1232356");
        cmd.Parameters["DVDTP5m"].Value = database.CheckNull(item.dvdtp5m, "-1232356");
        cmd.Parameters["DTP11m"].Value = database.CheckNull(item.dtp11m, "-1232356");
        cmd.Parameters["DDTP11m"].Value = database.CheckNull(item.ddtp11m, "-1232356");
        cmd.Parameters["DVDTP11m"].Value = database.CheckNull(item.dvdtp11m, "-1232356");
        cmd.Parameters["DTP6a"].Value = database.CheckNull(item.dtp6a, "-1232356");
        cmd.Parameters["DDTP6a"].Value = database.CheckNull(item.ddtp6a, "-1232356");
        cmd.Parameters["DVDTP6a"].Value = database.CheckNull(item.dvdtp6a, "-1232356");
        cmd.Parameters["DTP15a"].Value = database.CheckNull(item.dtp15a, "-1232356");
        cmd.Parameters["DDTP15a"].Value = database.CheckNull(item.ddtp15a, "-1232356");
        cmd.Parameters["DVDTP15a"].Value = database.CheckNull(item.dvdtp15a, "-1232356");
        cmd.Parameters["MPR13m"].Value = database.CheckNull(item.mpr13m, "-1232356");
        cmd.Parameters["DMPR13m"].Value = database.CheckNull(item.dmpr13m, "-1232356");
        cmd.Parameters["DVMPR13m"].Value = database.CheckNull(item.dvmpr13m, "-1232356");
        cmd.Parameters["MPR4a"].Value = database.CheckNull(item.mpr4a, "-1232356");
        cmd.Parameters["DMPR4a"].Value = database.CheckNull(item.dmpr4a, "-1232356");
        cmd.Parameters["DVMPR4a"].Value = database.CheckNull(item.dvmpr4a, "-1232356");
        cmd.Parameters["VAR13m"].Value = database.CheckNull(item.var13m, "-1232356");
        cmd.Parameters["DVAR13m"].Value = database.CheckNull(item.dvar13m, "-1232356");
        cmd.Parameters["DVVAR13m"].Value = database.CheckNull(item.dvvar13m, "-1232356");
        cmd.Parameters["VAR4a"].Value = database.CheckNull(item.var4a, "-1232356");
        cmd.Parameters["DVAR4a"].Value = database.CheckNull(item.dvar4a, "-1232356");
        cmd.Parameters["DVVAR4a"].Value = database.CheckNull(item.dvvar4a, "-1232356");
        cmd.Parameters["VAR15a"].Value = database.CheckNull(item.var15a, "-1232356");
        cmd.Parameters["DVAR15a"].Value = database.CheckNull(item.dvar15a, "-1232356");
        cmd.Parameters["DVVAR15a"].Value = database.CheckNull(item.dvvar15a, "-1232356");
        cmd.Parameters["PCV3m"].Value = database.CheckNull(item.pcv3m, "-1232356");
        cmd.Parameters["DPCV3m"].Value = database.CheckNull(item.dpcv3m, "-1232356");
        cmd.Parameters["DVPCV3m"].Value = database.CheckNull(item.dvpcv3m, "-1232356");
        cmd.Parameters["PCV5m"].Value = database.CheckNull(item.pcv5m, "-1232356");
        cmd.Parameters["DPCV5m"].Value = database.CheckNull(item.dpcv5m, "-1232356");
        cmd.Parameters["DVPCV5m"].Value = database.CheckNull(item.dvpcv5m, "-1232356");
        cmd.Parameters["PCV11m"].Value = database.CheckNull(item.pcv11m, "-1232356");
        cmd.Parameters["DPCV11m"].Value = database.CheckNull(item.dpcv11m, "-1232356");
        cmd.Parameters["DVPCV11m"].Value = database.CheckNull(item.dvpcv11m, "-1232356");
        cmd.Parameters["MENC13m"].Value = database.CheckNull(item.menc13m, "-1232356");
        cmd.Parameters["DMENC13m"].Value = database.CheckNull(item.dmenc13m, "-1232356");
        cmd.Parameters["DVMENC13m"].Value = database.CheckNull(item.dvmenc13m, "-1232356");
        cmd.Parameters["MENC15a"].Value = database.CheckNull(item.menc15a, "-1232356");
        cmd.Parameters["DMENC15a"].Value = database.CheckNull(item.dmenc15a, "-1232356");
        cmd.Parameters["DVMENC15a"].Value = database.CheckNull(item.dvmenc15a, "-1232356");
        cmd.Parameters["HPV12a"].Value = database.CheckNull(item.hpv12a, "-1232356");
        cmd.Parameters["DHPV12a"].Value = database.CheckNull(item.dhpv12a, "-1232356");
        cmd.Parameters["DVHPV12a"].Value = database.CheckNull(item.dvhpv12a, "-1232356");
        cmd.Parameters["HPV15a"].Value = database.CheckNull(item.hpv15a, "-1232356");
        cmd.Parameters["DHPV15a"].Value = database.CheckNull(item.dhpv15a, "-1232356");
        cmd.Parameters["DVHPV15a"].Value = database.CheckNull(item.dvhpv15a, "-1232356");
        cmd.Parameters["INF7m"].Value = database.CheckNull(item.inf7m, "-1232356");
        cmd.Parameters["DINF7m"].Value = database.CheckNull(item.dinf7m, "-1232356");
        cmd.Parameters["DVINF7m"].Value = database.CheckNull(item.dvinf7m, "-1232356");
        cmd.Parameters["INF11m"].Value = database.CheckNull(item.inf11m, "-1232356");
        cmd.Parameters["DINF11m"].Value = database.CheckNull(item.dinf11m, "-1232356");
        cmd.Parameters["DVINF11m"].Value = database.CheckNull(item.dvinf11m, "-1232356");
        cmd.Parameters["INF13m"].Value = database.CheckNull(item.inf13m, "-1232356");
        cmd.Parameters["DINF13m"].Value = database.CheckNull(item.dinf13m, "-1232356");
        cmd.Parameters["DVINF13m"].Value = database.CheckNull(item.dvinf13m, "-1232356");
        cmd.Parameters["INF4a"].Value = database.CheckNull(item.inf4a, "-1232356");
        cmd.Parameters["DINF4a"].Value = database.CheckNull(item.dinf4a, "-1232356");
        cmd.Parameters["DVINF4a"].Value = database.CheckNull(item.dvinf4a, "-1232356");
        cmd.Parameters["INF6a"].Value = database.CheckNull(item.inf6a, "-1232356");
        cmd.Parameters["DINF6a"].Value = database.CheckNull(item.dinf6a, "-1232356");
        cmd.Parameters["DVINF6a"].Value = database.CheckNull(item.dvinf6a, "-1232356");
        cmd.Parameters["ROTA3m"].Value = database.CheckNull(item.rota3m, "-1232356");
        cmd.Parameters["DROTA3m"].Value = database.CheckNull(item.drota3m, "-1232356");
        cmd.Parameters["DVROTA3m"].Value = database.CheckNull(item.dvrota3m, "-1232356");
        cmd.Parameters["ROTA5m"].Value = database.CheckNull(item.rota5m, "-1232356");
        cmd.Parameters["DROTA5m"].Value = database.CheckNull(item.drota5m, "-1232356");
        cmd.Parameters["DVROTA5m"].Value = database.CheckNull(item.dvrota5m, "-1232356");
        cmd.Parameters["ROTA6m"].Value = database.CheckNull(item.rota6m, "-1232356");
        cmd.Parameters["DROTA6m"].Value = database.CheckNull(item.drota6m, "-1232356");
        cmd.Parameters["DVROTA6m"].Value = database.CheckNull(item.dvrota6m, "-1232356");
        // USER_UPDATE is overwritten with the current login on every update, so after several
        // saves it names the most recent writer rather than the one who created the row.
        cmd.Parameters["USER_UPDATE"].Value = Global.CodiceMedicoLogin;
        cmd.Parameters["DTP3mNome"].Value = database.CheckNull(item.dtp3mnome, "-1232356");
        cmd.Parameters["DTP5mNome"].Value = database.CheckNull(item.dtp5mnome, "-1232356");
        cmd.Parameters["DTP11mNome"].Value = database.CheckNull(item.dtp11mnome, "-1232356");
        cmd.Parameters["DTP6aNome"].Value = database.CheckNull(item.dtp6anome, "-1232356");
        cmd.Parameters["DTP15aNome"].Value = database.CheckNull(item.dtp15anome, "-1232356");
        cmd.Parameters["MPR13mNome"].Value = database.CheckNull(item.mpr13mnome, "-1232356");
        cmd.Parameters["MPR4aNome"].Value = database.CheckNull(item.mpr4anome, "-1232356");
        cmd.Parameters["VAR13mNome"].Value = database.CheckNull(item.var13mnome, "-1232356");
        cmd.Parameters["VAR4aNome"].Value = database.CheckNull(item.var4anome, "-1232356");
        cmd.Parameters["VAR15aNome"].Value = database.CheckNull(item.var15anome, "-1232356");
        cmd.Parameters["PCV3mNome"].Value = database.CheckNull(item.pcv3mnome, "-1232356");
        cmd.Parameters["PCV5mNome"].Value = database.CheckNull(item.pcv5mnome, "-1232356");
        cmd.Parameters["PCV11mNome"].Value = database.CheckNull(item.pcv11mnome, "-1232356");
        cmd.Parameters["MENC13mNome"].Value = database.CheckNull(item.menc13mnome, "-1232356");
        cmd.Parameters["MENC15aNome"].Value = database.CheckNull(item.menc15anome, "-1232356");
        cmd.Parameters["HPV12aNome"].Value = database.CheckNull(item.hpv12anome, "-1232356");
        cmd.Parameters["HPV15aNome"].Value = database.CheckNull(item.hpv15anome, "-1232356");
        cmd.Parameters["INF7mNome"].Value = database.CheckNull(item.inf7mnome, "-1232356");
        cmd.Parameters["INF11mNome"].Value = database.CheckNull(item.inf11mnome, "-1232356");
        cmd.Parameters["INF13mNome"].Value = database.CheckNull(item.inf13mnome, "-1232356");
        cmd.Parameters["INF4aNome"].Value = database.CheckNull(item.inf4anome, "-1232356");
        cmd.Parameters["INF6aNome"].Value = database.CheckNull(item.inf6anome, "-1232356");
        cmd.Parameters["ROTA3mNome"].Value = database.CheckNull(item.rota3mnome, "-1232356");
        cmd.Parameters["ROTA5mNome"].Value = database.CheckNull(item.rota5mnome, "-1232356");
        cmd.Parameters["ROTA6mNome"].Value = database.CheckNull(item.rota6mnome, "-1232356");
        cmd.Parameters["ROTA7m"].Value = database.CheckNull(item.rota7m, "-1232356");
        cmd.Parameters["DROTA7m"].Value = database.CheckNull(item.drota7m, "-1232356");
        cmd.Parameters["DVROTA7m"].Value = database.CheckNull(item.dvrota7m, "-1232356");
        cmd.Parameters["ROTA7mNome"].Value = database.CheckNull(item.rota7mnome, "-1232356");
        // The MENB groups bind their four values in the same order as in inserisci.
        cmd.Parameters["MENB3m"].Value = database.CheckNull(item.menb3m, "-1232356");
        cmd.Parameters["DMENB3m"].Value = database.CheckNull(item.dmenb3m, "-1232356");
        cmd.Parameters["DVMENB3m"].Value = database.CheckNull(item.dvmenb3m, "-1232356");
        cmd.Parameters["MENB3mNome"].Value = database.CheckNull(item.menb3mnome, "-1232356");
        cmd.Parameters["MENB5m"].Value = database.CheckNull(item.menb5m, "-1232356");
        cmd.Parameters["DMENB5m"].Value = database.CheckNull(item.dmenb5m, "-1232356");
        cmd.Parameters["DVMENB5m"].Value = database.CheckNull(item.dvmenb5m, "-1232356");
        cmd.Parameters["MENB5mNome"].Value = database.CheckNull(item.menb5mnome, "-1232356");
        cmd.Parameters["MENB6m"].Value = database.CheckNull(item.menb6m, "-1232356");
        cmd.Parameters["DMENB6m"].Value = database.CheckNull(item.dmenb6m, "-1232356");
        cmd.Parameters["DVMENB6m"].Value = database.CheckNull(item.dvmenb6m, "-1232356");
        cmd.Parameters["MENB6mNome"].Value = database.CheckNull(item.menb6mnome, "-1232356");
        cmd.Parameters["MENB13m"].Value = database.CheckNull(item.menb13m, "-1232356");
        cmd.Parameters["DMENB13m"].Value = database.CheckNull(item.dmenb13m, "-1232356");
        cmd.Parameters["DVMENB13m"].Value = database.CheckNull(item.dvmenb13m, "-1232356");
        cmd.Parameters["MENB13mNome"].Value = database.CheckNull(item.menb13mnome, "-1232356");
        // The result is turned into a bool exactly as in inserisci.
        return database.Execute(ref cmd) != 0;

    }

    /// <summary>
    /// Builds a dati_PedCalVacc from one row of a select * on PedCalVacc. Int and DateTime columns
    /// are copied only when the row holds a value; on DBNull the property keeps whatever the new
    /// item set it to. Text columns are copied with ToString, so a DBNull there becomes an empty
    /// string. TIME_UPDATE, USER_UPDATE and TIME_SINC are never read, so they do not reach the
    /// item.
    /// </summary>
    private dati_PedCalVacc drToDataField(DataRow dr)
    {
        // A new item per row, so items returned by base_getList do not share state with each
        // other.
        dati_PedCalVacc item = new dati_PedCalVacc();
        // UID is read only when present; a NULL UID leaves the property as the new item set it.
        if (dr["UID"] != DBNull.Value)
        {
            // The Guid is read back by formatting the column as text and parsing it again;
            // Guid.Parse accepts the format that Guid.ToString produces, so a UniqueIdentifier
            // value comes back unchanged.
            item.uid = Guid.Parse(dr["UID"].ToString());
        }
        // Codice has no DBNull check: DBNull.ToString() returns an empty string, so a NULL Codice
        // becomes "" in the item.
        item.codice = dr["Codice"].ToString();
        // Each Int column is copied only when it is not DBNull, because Convert.ToInt32 on DBNull
        // throws an InvalidCastException. Example: DTP3m holding 2 sets item.dtp3m to 2, while a
        // NULL DTP3m leaves item.dtp3m as constructed.
        if (dr["DTP3m"] != DBNull.Value)
        {
            item.dtp3m = Convert.ToInt32(dr["DTP3m"]);
        }
        if (dr["DDTP3m"] != DBNull.Value)
        {
            // DateTime columns use the same guard, since Convert.ToDateTime throws on DBNull as
            // well; a NULL DDTP3m leaves item.ddtp3m unset while DTP3m from the same row may still
            // be filled.
            item.ddtp3m = Convert.ToDateTime(dr["DDTP3m"]);
        }
        if (dr["DVDTP3m"] != DBNull.Value)
        {
            item.dvdtp3m = Convert.ToDateTime(dr["DVDTP3m"]);
        }
        if (dr["DTP5m"] != DBNull.Value)
        {
            item.dtp5m = Convert.ToInt32(dr["DTP5m"]);
        }
        if (dr["DDTP5m"] != DBNull.Value)
        {
            item.ddtp5m = Convert.ToDateTime(dr["DDTP5m"]);
        }
        if (dr["DVDTP5m"] != DBNull.Value)
        {
            item.dvdtp5m = Convert.ToDateTime(dr["DVDTP5m"]);
        }
        if (dr["DTP11m"] != DBNull.Value)
        {
            item.dtp11m = Convert.ToInt32(dr["DTP11m"]);
        }
        if (dr["DDTP11m"] != DBNull.Value)
        {
            item.ddtp11m = Convert.ToDateTime(dr["DDTP11m"]);
        }
        if (dr["DVDTP11m"] != DBNull.Value)
        {
            item.dvdtp11m = Convert.ToDateTime(dr["DVDTP11m"]);
        }
        if (dr["DTP6a"] != DBNull.Value)
        {
            item.dtp6a = Convert.ToInt32(dr["DTP6a"]);
        }
        if (dr["DDTP6a"] != DBNull.Value)
        {
            item.ddtp6a = Convert.ToDateTime(dr["DDTP6a"]);
        }
        if (dr["DVDTP6a"] != DBNull.Value)
        {
            item.dvdtp6a = Convert.ToDateTime(dr["DVDTP6a"]);
        }
        if (dr["DTP15a"] != DBNull.Value)
        {
            item.dtp15a = Convert.ToInt32(dr["DTP15a"]);
        }
        if (dr["DDTP15a"] != DBNull.Value)
        {
            item.ddtp15a = Convert.ToDateTime(dr["DDTP15a"]);
        }
        if (dr["DVDTP15a"] != DBNull.Value)
        {
            item.dvdtp15a = Convert.ToDateTime(dr["DVDTP15a"]);
        }
        // The MPR stems and all the stems after them up to ROTA6m repeat the DTP pattern: one Int
        // and two DateTime columns each, every one behind its own DBNull check, so a NULL in one
        // column never blocks the others.
        if (dr["MPR13m"] != DBNull.Value)
        {
            item.mpr13m = Convert.ToInt32(dr["MPR13m"]);
        }
        if (dr["DMPR13m"] != DBNull.Value)
        {
            item.dmpr13m = Convert.ToDateTime(dr["DMPR13m"]);
        }
        if (dr["DVMPR13m"] != DBNull.Value)
        {
            item.dvmpr13m = Convert.ToDateTime(dr["DVMPR13m"]);
        }
        if (dr["MPR4a"] != DBNull.Value)
        {
            item.mpr4a = Convert.ToInt32(dr["MPR4a"]);
        }
        if (dr["DMPR4a"] != DBNull.Value)
        {
            item.dmpr4a = Convert.ToDateTime(dr["DMPR4a"]);
        }
        if (dr["DVMPR4a"] != DBNull.Value)
        {
            item.dvmpr4a = Convert.ToDateTime(dr["DVMPR4a"]);
        }
        if (dr["VAR13m"] != DBNull.Value)
        {
            item.var13m = Convert.ToInt32(dr["VAR13m"]);
        }
        if (dr["DVAR13m"] != DBNull.Value)
        {
            item.dvar13m = Convert.ToDateTime(dr["DVAR13m"]);
        }
        if (dr["DVVAR13m"] != DBNull.Value)
        {
            item.dvvar13m = Convert.ToDateTime(dr["DVVAR13m"]);
        }
        if (dr["VAR4a"] != DBNull.Value)
        {
            item.var4a = Convert.ToInt32(dr["VAR4a"]);
        }
        if (dr["DVAR4a"] != DBNull.Value)
        {
            item.dvar4a = Convert.ToDateTime(dr["DVAR4a"]);
        }
        if (dr["DVVAR4a"] != DBNull.Value)
        {
            item.dvvar4a = Convert.ToDateTime(dr["DVVAR4a"]);
        }
        if (dr["VAR15a"] != DBNull.Value)
        {
            item.var15a = Convert.ToInt32(dr["VAR15a"]);
        }
        if (dr["DVAR15a"] != DBNull.Value)
        {
            item.dvar15a = Convert.ToDateTime(dr["DVAR15a"]);
        }
        if (dr["DVVAR15a"] != DBNull.Value)
        {
            item.dvvar15a = Convert.ToDateTime(dr["DVVAR15a"]);
        }
        if (dr["PCV3m"] != DBNull.Value)
        {
            item.pcv3m = Convert.ToInt32(dr["PCV3m"]);
        }
        if (dr["DPCV3m"] != DBNull.Value)
        {
            item.dpcv3m = Convert.ToDateTime(dr["DPCV3m"]);
        }
        if (dr["DVPCV3m"] != DBNull.Value)
        {
            item.dvpcv3m = Convert.ToDateTime(dr["DVPCV3m"]);
        }
        if (dr["PCV5m"] != DBNull.Value)
        {
            item.pcv5m = Convert.ToInt32(dr["PCV5m"]);
        }
        if (dr["DPCV5m"] != DBNull.Value)
        {
            item.dpcv5m = Convert.ToDateTime(dr["DPCV5m"]);
        }
        if (dr["DVPCV5m"] != DBNull.Value)
        {
            item.dvpcv5m = Convert.ToDateTime(dr["DVPCV5m"]);
        }
        if (dr["PCV11m"] != DBNull.Value)
        {
            item.pcv11m = Convert.ToInt32(dr["PCV11m"]);
        }
        if (dr["DPCV11m"] != DBNull.Value)
        {
            item.dpcv11m = Convert.ToDateTime(dr["DPCV11m"]);
        }
        if (dr["DVPCV11m"] != DBNull.Value)
        {
            item.dvpcv11m = Convert.ToDateTime(dr["DVPCV11m"]);
        }
        if (dr["MENC13m"] != DBNull.Value)
        {
            item.menc13m = Convert.ToInt32(dr["MENC13m"]);
        }
        if (dr["DMENC13m"] != DBNull.Value)
        {
            item.dmenc13m = Convert.ToDateTime(dr["DMENC13m"]);
        }
        if (dr["DVMENC13m"] != DBNull.Value)
        {
            item.dvmenc13m = Convert.ToDateTime(dr["DVMENC13m"]);
        }
        if (dr["MENC15a"] != DBNull.Value)
        {
            item.menc15a = Convert.ToInt32(dr["MENC15a"]);
        }
        if (dr["DMENC15a"] != DBNull.Value)
        {
            item.dmenc15a = Convert.ToDateTime(dr["DMENC15a"]);
        }
        if (dr["DVMENC15a"] != DBNull.Value)
        {
            item.dvmenc15a = Convert.ToDateTime(dr["DVMENC15a"]);
        }
        if (dr["HPV12a"] != DBNull.Value)
        {
            item.hpv12a = Convert.ToInt32(dr["HPV12a"]);
        }
        if (dr["DHPV12a"] != DBNull.Value)
        {
            item.dhpv12a = Convert.ToDateTime(dr["DHPV12a"]);
        }
        if (dr["DVHPV12a"] != DBNull.Value)
        {
            item.dvhpv12a = Convert.ToDateTime(dr["DVHPV12a"]);
        }
        if (dr["HPV15a"] != DBNull.Value)
        {
            item.hpv15a = Convert.ToInt32(dr["HPV15a"]);
        }
        if (dr["DHPV15a"] != DBNull.Value)
        {
            item.dhpv15a = Convert.ToDateTime(dr["DHPV15a"]);
        }
        if (dr["DVHPV15a"] != DBNull.Value)
        {
            item.dvhpv15a = Convert.ToDateTime(dr["DVHPV15a"]);
        }
        // The INF stems read five groups in the same way; each check tests exactly one column.
        if (dr["INF7m"] != DBNull.Value)
        {
            item.inf7m = Convert.ToInt32(dr["INF7m"]);
        }
        if (dr["DINF7m"] != DBNull.Value)
        {
            item.dinf7m = Convert.ToDateTime(dr["DINF7m"]);
        }
        if (dr["DVINF7m"] != DBNull.Value)
        {
            item.dvinf7m = Convert.ToDateTime(dr["DVINF7m"]);
        }
        if (dr["INF11m"] != DBNull.Value)
        {
            item.inf11m = Convert.ToInt32(dr["INF11m"]);
        }
        if (dr["DINF11m"] != DBNull.Value)
        {
            item.dinf11m = Convert.ToDateTime(dr["DINF11m"]);
        }
        if (dr["DVINF11m"] != DBNull.Value)
        {
            item.dvinf11m = Convert.ToDateTime(dr["DVINF11m"]);
        }
        if (dr["INF13m"] != DBNull.Value)
        {
            item.inf13m = Convert.ToInt32(dr["INF13m"]);
        }
        if (dr["DINF13m"] != DBNull.Value)
        {
            item.dinf13m = Convert.ToDateTime(dr["DINF13m"]);
        }
        if (dr["DVINF13m"] != DBNull.Value)
        {
            item.dvinf13m = Convert.ToDateTime(dr["DVINF13m"]);
        }
        if (dr["INF4a"] != DBNull.Value)
        {
            item.inf4a = Convert.ToInt32(dr["INF4a"]);
        }
        if (dr["DINF4a"] != DBNull.Value)
        {
            item.dinf4a = Convert.ToDateTime(dr["DINF4a"]);
        }
        if (dr["DVINF4a"] != DBNull.Value)
        {
            item.dvinf4a = Convert.ToDateTime(dr["DVINF4a"]);
        }
        if (dr["INF6a"] != DBNull.Value)
        {
            item.inf6a = Convert.ToInt32(dr["INF6a"]);
        }
        if (dr["DINF6a"] != DBNull.Value)
        {
            item.dinf6a = Convert.ToDateTime(dr["DINF6a"]);
        }
        if (dr["DVINF6a"] != DBNull.Value)
        {
            item.dvinf6a = Convert.ToDateTime(dr["DVINF6a"]);
        }
        if (dr["ROTA3m"] != DBNull.Value)
        {
            item.rota3m = Convert.ToInt32(dr["ROTA3m"]);
        }
        if (dr["DROTA3m"] != DBNull.Value)
        {
            item.drota3m = Convert.ToDateTime(dr["DROTA3m"]);
        }
        if (dr["DVROTA3m"] != DBNull.Value)
        {
            item.dvrota3m = Convert.ToDateTime(dr["DVROTA3m"]);
        }
        if (dr["ROTA5m"] != DBNull.Value)
        {
            item.rota5m = Convert.ToInt32(dr["ROTA5m"]);
        }
        if (dr["DROTA5m"] != DBNull.Value)
        {
            item.drota5m = Convert.ToDateTime(dr["DROTA5m"]);
        }
        if (dr["DVROTA5m"] != DBNull.Value)
        {
            item.dvrota5m = Convert.ToDateTime(dr["DVROTA5m"]);
        }
        if (dr["ROTA6m"] != DBNull.Value)
        {
            item.rota6m = Convert.ToInt32(dr["ROTA6m"]);
        }
        if (dr["DROTA6m"] != DBNull.Value)
        {
            item.drota6m = Convert.ToDateTime(dr["DROTA6m"]);
        }
        if (dr["DVROTA6m"] != DBNull.Value)
        {
            item.dvrota6m = Convert.ToDateTime(dr["DVROTA6m"]);
        }
        // Nome columns have no DBNull check; ToString turns a NULL into an empty string, so after
        // a load these properties are never null even when the database holds NULL. Example:
        // DTP3mNome NULL with DTP3m 2 gives item.dtp3mnome "" and item.dtp3m 2.
        item.dtp3mnome = dr["DTP3mNome"].ToString();
        item.dtp5mnome = dr["DTP5mNome"].ToString();
        item.dtp11mnome = dr["DTP11mNome"].ToString();
        item.dtp6anome = dr["DTP6aNome"].ToString();
        item.dtp15anome = dr["DTP15aNome"].ToString();
        item.mpr13mnome = dr["MPR13mNome"].ToString();
        item.mpr4anome = dr["MPR4aNome"].ToString();
        item.var13mnome = dr["VAR13mNome"].ToString();
        item.var4anome = dr["VAR4aNome"].ToString();
        item.var15anome = dr["VAR15aNome"].ToString();
        item.pcv3mnome = dr["PCV3mNome"].ToString();
        item.pcv5mnome = dr["PCV5mNome"].ToString();
        item.pcv11mnome = dr["PCV11mNome"].ToString();
        item.menc13mnome = dr["MENC13mNome"].ToString();
        item.menc15anome = dr["MENC15aNome"].ToString();
        item.hpv12anome = dr["HPV12aNome"].ToString();
        item.hpv15anome = dr["HPV15aNome"].ToString();
        item.inf7mnome = dr["INF7mNome"].ToString();
        item.inf11mnome = dr["INF11mNome"].ToString();
        item.inf13mnome = dr["INF13mNome"].ToString();
        item.inf4anome = dr["INF4aNome"].ToString();
        item.inf6anome = dr["INF6aNome"].ToString();
        item.rota3mnome = dr["ROTA3mNome"].ToString();
        item.rota5mnome = dr["ROTA5mNome"].ToString();
        item.rota6mnome = dr["ROTA6mNome"].ToString();
        // From ROTA7m on the four columns of each stem are read together, in the same order that
        // inserisci and modifica use to write them.
        if (dr["ROTA7m"] != DBNull.Value)
        {
            item.rota7m = Convert.ToInt32(dr["ROTA7m"]);
        }
        if (dr["DROTA7m"] != DBNull.Value)
        {
            item.drota7m = Convert.ToDateTime(dr["DROTA7m"]);
        }
        if (dr["DVROTA7m"] != DBNull.Value)
        {
            item.dvrota7m = Convert.ToDateTime(dr["DVROTA7m"]);
        }
        // ROTA7mNome is read with ToString like the other Nome columns, so it is never null after
        // mapping.
        item.rota7mnome = dr["ROTA7mNome"].ToString();
        // The MENB stems follow the four-column layout of ROTA7m: Int, D date and DV date guarded
        // against DBNull, then Nome through ToString.
        if (dr["MENB3m"] != DBNull.Value)
        {
            item.menb3m = Convert.ToInt32(dr["MENB3m"]);
        }
        if (dr["DMENB3m"] != DBNull.Value)
        {
            item.dmenb3m = Convert.ToDateTime(dr["DMENB3m"]);
        }
        if (dr["DVMENB3m"] != DBNull.Value)
        {
            item.dvmenb3m = Convert.ToDateTime(dr["DVMENB3m"]);
        }
        item.menb3mnome = dr["MENB3mNome"].ToString();
        if (dr["MENB5m"] != DBNull.Value)
        {
            item.menb5m = Convert.ToInt32(dr["MENB5m"]);
        }
        if (dr["DMENB5m"] != DBNull.Value)
        {
            item.dmenb5m = Convert.ToDateTime(dr["DMENB5m"]);
        }
        if (dr["DVMENB5m"] != DBNull.Value)
        {
            item.dvmenb5m = Convert.ToDateTime(dr["DVMENB5m"]);
        }
        item.menb5mnome = dr["MENB5mNome"].ToString();
        if (dr["MENB6m"] != DBNull.Value)
        {
            item.menb6m = Convert.ToInt32(dr["MENB6m"]);
        }
        if (dr["DMENB6m"] != DBNull.Value)
        {
            item.dmenb6m = Convert.ToDateTime(dr["DMENB6m"]);
        }
        if (dr["DVMENB6m"] != DBNull.Value)
        {
            item.dvmenb6m = Convert.ToDateTime(dr["DVMENB6m"]);
        }
        item.menb6mnome = dr["MENB6mNome"].ToString();
        if (dr["MENB13m"] != DBNull.Value)
        {
            item.menb13m = Convert.ToInt32(dr["MENB13m"]);
        }
        if (dr["DMENB13m"] != DBNull.Value)
        {
            item.dmenb13m = Convert.ToDateTime(dr["DMENB13m"]);
        }
        if (dr["DVMENB13m"] != DBNull.Value)
        {
            item.dvmenb13m = Convert.ToDateTime(dr["DVMENB13m"]);
        }
        // The last Nome column; after it every column that inserisci writes from the item has been
        // read back.
        item.menb13mnome = dr["MENB13mNome"].ToString();
        // The item is returned even when every nullable column was NULL; only a missing column or
        // a value that cannot be converted stops the mapping, by throwing.
        return item;
    }


    /// <summary>
    /// Saves item as an insert or an update. It returns false without touching the database when
    /// item.IsValid() is false; otherwise it returns the result of inserisci or modifica.
    /// </summary>
    protected bool base_Salva(dati_PedCalVacc item)
    {
        // Validation runs first, so an invalid item causes neither the lookup nor a write. item
        // must not be null, because IsValid is called on it directly.
        if (!item.IsValid())
        {
            return false;
        }
        // The existence check runs a full select of the row by UID and uses the result only for
        // its null test. Example: saving an item whose UID is not yet in the table makes
        // base_getItem return null, so inserisci runs; saving it a second time finds the row and
        // modifica runs, writing the same values with fresh time stamps.
        if (this.base_getItem(item.uid) == null)
        {
            return this.inserisci(item);
        }
        // Reached only when a row with item.uid already existed at the time of the lookup.
        return this.modifica(item);
    }
}
