/*
 * Builds the database state once for the "db" collection: xUnit creates a single DbFixture, passes
 * it to every test class in the collection and disposes it after them. The constructor takes the
 * server port from SQLSERVER_PORT (default 14330) and draws a random doctor code. It then creates
 * and fills that doctor's catalog, runs a shared catalog's script only when a marker table is
 * missing, and finally points database and Global.CodiceMedicoLogin at the code. Exec and Open
 * give tests direct access for setup rows; Dispose drops only the per-run catalog.
 */
using System;
using System.Data.SqlClient;
using System.IO;
using Xunit;

namespace RalreNia.Tests
{
    // Creates the doctor's catalog (a new name per run) and, where missing, datibase and
    // applicationdata on the SQL Server stand-in from the db/ scripts, then points the DAL at it.
    public class DbFixture : IDisposable
    {
        public readonly string Server;
        public readonly string CodiceMedico;

        public DbFixture()
        {
            Server = "127.0.0.1," + (Environment.GetEnvironmentVariable("SQLSERVER_PORT") ?? "14330");
            // T plus a zero-padded number below 100000. Example: Next gives 4217, the code is
            // T04217 and the catalog DBT04217.
            CodiceMedico = "T" + new Random().Next(100000).ToString("00000");
            string dbDir = FindDbFolder();
            SqlCatalog.Create(Server, "DB" + CodiceMedico);
            SqlCatalog.RunScript(Server, "DB" + CodiceMedico, Path.Combine(dbDir, "medico.sql"));
            foreach (string shared in new[] { "datibase", "applicationdata" })
            {
                SqlCatalog.Create(Server, shared);
                // tickettab in datibase, or anag_medici in applicationdata, marks a script as
                // already run, so later runs do not run it again over the kept data.
                if (!HasTable(shared, shared == "datibase" ? "tickettab" : "anag_medici"))
                    SqlCatalog.RunScript(Server, shared, Path.Combine(dbDir, shared + ".sql"));
            }

            // Done last, once every catalog the DAL reads from exists and is filled.
            database.initialize(CodiceMedico, Server);
            Global.CodiceMedicoLogin = CodiceMedico;
        }

        // The run's own catalog goes; datibase and applicationdata stay for the next run.
        public void Dispose()
        {
            // Pooled connections would keep the catalog in use and make DROP DATABASE fail, so the
            // pools are emptied first.
            SqlConnection.ClearAllPools();
            using (SqlConnection conn = Open("master"))
            using (SqlCommand cmd = new SqlCommand("DROP DATABASE [DB" + CodiceMedico + "]", conn))
                cmd.ExecuteNonQuery();
        }

        static string FindDbFolder()
        {
            DirectoryInfo dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            // Walks up from the test binaries' folder to the first ancestor that holds
            // db/medico.sql. The root's Parent is null, which ends the loop and leads to the
            // exception.
            while (dir != null && !File.Exists(Path.Combine(dir.FullName, "db", "medico.sql")))
                dir = dir.Parent;
            if (dir == null)
                throw new FileNotFoundException("db/medico.sql not found above " + AppDomain.CurrentDomain.BaseDirectory);
            return Path.Combine(dir.FullName, "db");
        }

        /// <summary>
        /// Opens a new connection on each call; the caller owns and disposes it.
        /// </summary>
        public SqlConnection Open(string catalog)
        {
            SqlConnection conn = new SqlConnection("Data Source=" + Server + ";User ID=sa;Password=x;Initial Catalog=" + catalog);
            conn.Open();
            return conn;
        }

        /// <summary>
        /// A SELECT on the table: any SqlException, whether from a missing table or a missing
        /// catalog, counts as no table.
        /// </summary>
        bool HasTable(string catalog, string table)
        {
            try
            {
                using (SqlConnection conn = Open(catalog))
                using (SqlCommand cmd = new SqlCommand("SELECT COUNT(*) FROM [" + table + "]", conn))
                    cmd.ExecuteScalar();
                return true;
            }
            catch (SqlException)
            {
                return false;
            }
        }

        // Runs setup SQL (rows the DAL has no job to write) with parameters.
        public void Exec(string catalog, string sql, params object[] values)
        {
            using (SqlConnection conn = Open(catalog))
            using (SqlCommand cmd = new SqlCommand(sql, conn))
            {
                // The values bind by position as @p0, @p1 and so on, the names used in the SQL
                // text; AddWithValue infers each SQL type from its value.
                for (int i = 0; i < values.Length; i++)
                    cmd.Parameters.AddWithValue("p" + i, values[i]);
                cmd.ExecuteNonQuery();
            }
        }
    }

    /// <summary>
    /// Ties the name used by [Collection("db")] to DbFixture, so those classes share one fixture
    /// and their tests do not run in parallel.
    /// </summary>
    [CollectionDefinition("db")]
    public class DbCollection : ICollectionFixture<DbFixture> { }
}
