/*
 * Wraps SQL Server access behind static helpers that share two static fields, the doctor code and
 * the server path, both set by initialize, which must run before any query. Each query helper asks
 * getConnection for a newly opened SqlConnection aimed either at the datibase catalog or at a
 * catalog named after the doctor code, then attaches the caller's command and runs it. The reader,
 * execute and scalar helpers then close and dispose both objects and set the caller's command
 * variable to null through the ref parameter, while ExecuteNoClose leaves the command alive. The
 * other methods prepare parameter values and SQL fragments, or write a deletion record to
 * MSDelete.
 */
using System;
using System.Data.SqlClient;
using System.Data;
    /// <summary>
    /// Instance name of the database utility class, which some wrappers hold as a field.
    /// </summary>
    public class Database { }
    public static class database
    {
        /// <summary>
        /// Set only by initialize: the doctor code picks the per-doctor catalog, and the server
        /// path is the Data Source of every connection.
        /// </summary>
        static string codice_medico_db;
        static string percorso_server;
        /// <summary>
        /// Must be called before any other helper. An empty server path makes every later
        /// connection attempt throw, and an empty doctor code leaves the non-datibase catalog name
        /// empty.
        /// </summary>
        public static void initialize(string codice_medico_connessione, string sql_server_path)
        {
            codice_medico_db = codice_medico_connessione;
            percorso_server = sql_server_path;
        }

        public static DataTable getDataTableFromCmd(ref SqlCommand cmd)
        {
            return getDataTableFromCmd(ref cmd, false);
        }
        public static DataTable getDataTableFromCmdDatibase(ref SqlCommand cmd)
        {
            return getDataTableFromCmd(ref cmd, true);
        }
        /// <summary>
        /// Runs cmd as a reader and copies the whole result set into a new DataTable, so the
        /// connection is already closed when the caller reads the data. A query with no rows yields
        /// an empty table that still has its columns, not null. Because the command is disposed and
        /// the caller's variable set to null, a command cannot be rerun after this call.
        /// </summary>
        static DataTable getDataTableFromCmd(ref SqlCommand cmd, bool datibase)
        {
            DataTable returnval = new DataTable();
            IDataReader dbreader;
            SqlConnection conn = null;
            getConnection(ref conn, datibase);
            cmd.Connection = conn;
            try
            {
                dbreader = cmd.ExecuteReader();
                returnval.Load(dbreader);
                dbreader.Close();
                conn.Close();
                cmd.Dispose();
                dbreader.Dispose();
                conn.Dispose();
                conn = null;
                dbreader = null;
                cmd = null;
            }
            catch (SqlException sqlerr)
            {
                // Only SqlException is caught. It is rethrown as a plain Exception whose message
                // is a fixed prefix plus the server message, so callers cannot catch it by its SQL
                // type. Other exceptions pass through unchanged.
                throw new Exception("Errore durante l'accesso al database:\n" + sqlerr.Message);
            }
            return returnval;
        }
        public static Int32 Execute(ref SqlCommand cmd)
        {
            return Execute(ref cmd, false);
        }
        public static Int32 ExecuteDatibase(ref SqlCommand cmd)
        {
            return Execute(ref cmd, true);
        }
        /// <summary>
        /// Returns the number of rows affected as reported by ExecuteNonQuery, which callers
        /// compare with zero to decide success. SqlException is not caught here, unlike the reader
        /// path.
        /// </summary>
        static Int32 Execute(ref SqlCommand cmd, bool datibase)
        {
            SqlConnection conn = null;
            getConnection(ref conn, datibase);
            cmd.Connection = conn;
            Int32 retval = cmd.ExecuteNonQuery();
            conn.Close();
            cmd.Dispose();
            conn.Dispose();
            cmd = null;
            conn = null;

            return retval;
        }
        /// <summary>
        /// Works like Execute against the doctor catalog, but only the connection is closed and
        /// disposed. The command keeps its parameters and the caller's reference, so it can be run
        /// again with new values, as the insert loop in esenzioni does.
        /// </summary>
        public static Int32 ExecuteNoClose(ref SqlCommand cmd)
        {
            SqlConnection conn = null;
            getConnection(ref conn, false);
            cmd.Connection = conn;
            Int32 retval = cmd.ExecuteNonQuery();
            conn.Close();
            conn.Dispose();
            conn = null;

            return retval;
        }

        public static object ExecuteScalar(ref SqlCommand cmd)
        {
            return ExecuteScalar(ref cmd, false);
        }

        public static object ExecuteScalarDatibase(ref SqlCommand cmd)
        {
            return ExecuteScalar(ref cmd, true);
        }

        /// <summary>
        /// Returns the first column of the first row, or null when the query returns no rows. A
        /// NULL value in that cell comes back as DBNull.Value, not null.
        /// </summary>
        static object ExecuteScalar(ref SqlCommand cmd, bool datibase)
        {
            SqlConnection conn = null;
            getConnection(ref conn, datibase);
            cmd.Connection = conn;
            object retval = cmd.ExecuteScalar();
            conn.Close();
            cmd.Dispose();
            conn.Dispose();
            cmd = null;
            conn = null;

            return retval;
        }
        public static void getConnection(ref SqlConnection connessione)
        {
            getConnection(ref connessione, false);
        }
        public static void getConnectionDatibase(ref SqlConnection connessione)
        {
            getConnection(ref connessione, true);
        }
        /// <summary>
        /// Builds and opens a new connection on every call. The public overloads hand out an
        /// already opened connection that the caller has to close.
        /// </summary>
        private static void getConnection(ref SqlConnection connessione, bool datibase)
        {
            connessione = new SqlConnection();

            string catalogName = "";
            // Catalog choice: datibase is used when requested. Otherwise a doctor code of 123
            // gives DB123, and an empty doctor code leaves Initial Catalog empty.
            if (datibase)
                catalogName = "datibase";
            else if (codice_medico_db != "")
                catalogName = "DB" + codice_medico_db;

            if (percorso_server == "")
                throw new Exception("Database non inizializzato.");

            string stringaConnessione = "Persist Security Info=True; User ID=sa;Password=<DB_PASSWORD>; Data Source= " + percorso_server + "; Initial Catalog=" + catalogName;
            connessione.ConnectionString = stringaConnessione;
            try
            {
                connessione.Open();
            }
            catch (SqlException e)
            {
                throw (e);
            }
        }


        /// <summary>
        /// Prepares parameter values for case-insensitive storage. A null or DBNull value becomes
        /// DBNull.Value. Any other value is replaced by its ToString() text in upper case, so rossi
        /// becomes ROSSI and a number becomes a string.
        /// </summary>
        public static void ConvertToUcase(ref SqlCommand cmd)
        {
            //converto in maiuscolo
            foreach (SqlParameter para in cmd.Parameters)
            {
                if (para.Value == null || para.Value.GetType().FullName == "System.DBNull")
                {
                    para.Value = DBNull.Value;

                }
                else
                {
                    String str = para.Value.ToString();
                    // A parameter whose name contains CaseSensitive, matched with exactly this
                    // casing, keeps its original value and type.
                    if (para.ParameterName.IndexOf("CaseSensitive") == -1)
                    {
                        para.Value = str.ToUpper();
                    }
                }
            }
        }
        /// <summary>
        /// Create a SQLcommand string. This metod only add the where condition where is char or string mandatory
        /// </summary>
        /// <param name="booleantype">specify the boolean type of condition</param>
        /// <param name="nomecampo">specify the name of table field</param>
        /// <param name="operatore">specify the operator (=,&lt;,&gt;...)</param>
        /// <param name="nomeparametro">specify the int, char, string value</param>
        /// <param name="postoperatore">specify the final part of sql string passed from caller</param>
        /// <param name="valore">specify the value to use</param>
        /// <param name="cmd">specify the command</param>
        public static void BuildSQLParameterString(string booleantype, string nomecampo, string operatore, string nomeparametro, string postoperatore, string valore, ref SqlCommand cmd, SqlDbType tipo, int size)
        {
            // Example: booleantype AND, nomecampo cognome, operatore LIKE, nomeparametro @cog,
            // empty postoperatore and value ROSSI% append " AND cognome LIKE @cog " and add @cog
            // with the given type and size. A null, empty or literal null value leaves both the
            // SQL and the parameters untouched, so the caller's query must be valid without the
            // condition.
            if (valore != "" && valore != "null" && valore != null)
            {
                String str;
                str = " " + booleantype;
                str = str + " " + nomecampo;
                str = str + " " + operatore;
                str = str + " " + nomeparametro;
                str = str + " " + postoperatore;
                cmd.CommandText += str;
                cmd.Parameters.Add(nomeparametro, tipo, size);
                cmd.Parameters[nomeparametro].Value = valore;
            }
        }
        /// <summary>
        /// Maps a sentinel value to database NULL. Non-DateTime values are compared as text, so
        /// CheckNull(0, 0) gives DBNull.Value and CheckNull(5, 0) gives 5. DateTime values compare
        /// only their year with the comparator, and DateTime.MinValue, an unset date, gives DBNull.Value.
        /// </summary>
        public static object CheckNull(object valore, object defaultOutput)
        {


            if (valore == null)
                return DBNull.Value;
            if (valore.GetType().Name != "DateTime")
            {

                // Non-DateTime values are compared by their text, so defaultOutput must not be
                // null, and the number 0 and the string "0" count as equal.
                if (valore.ToString() != defaultOutput.ToString())
                    return valore;
                else
                    return DBNull.Value;
            }
            else
            {
                // Convert.ToInt32 needs a numeric comparator here. With defaultOutput 1900, any
                // date in 1900 gives DBNull.Value, while a date in 2005 is returned unchanged.
                if (((DateTime)valore).Year != Convert.ToInt32(defaultOutput) && (DateTime)valore != DateTime.MinValue)
                    return valore;
                else
                    return DBNull.Value;
            }


        }
        /// <summary>
        /// Records a deletion in MSDelete on the doctor catalog: the table name, the key, two
        /// server timestamps and the value of Global.CodiceMedicoLogin in a VarChar(6). The insert
        /// has no column list, so the five values must match the table's column order.
        /// </summary>
        public static void WriteMSDelete(string tabella, string chiave)
        {
            SqlCommand cmd = new SqlCommand("insert into MSDelete values (@tabella, @Chiave, getDate(), @user_update, getDate())");
            cmd.Parameters.Add("tabella", SqlDbType.VarChar, 100);
            cmd.Parameters["tabella"].Value = tabella;
            cmd.Parameters.Add("Chiave", SqlDbType.VarChar, 255);
            cmd.Parameters["Chiave"].Value = chiave;
            cmd.Parameters.Add("user_update", SqlDbType.VarChar, 6);
            cmd.Parameters["user_update"].Value = Global.CodiceMedicoLogin;
            Execute(ref cmd);

        }
    }
