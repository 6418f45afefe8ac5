/*
 * Prepares SQL Server for PridaLix's database tests: on creation it makes a new doctor catalog,
 * named DB plus CodiceMedico, from medico.sql, and builds datibase from datibase.sql only when its
 * tickettab table cannot be read. Exec adds setup rows with numbered parameters. The "sist"
 * collection groups the test classes that must not run alongside one another.
 */
using System;
using System.Data.SqlClient;
using System.IO;
using Xunit;

namespace PridaLix.Tests
{
    /// <summary>
    /// The doctor's catalog (a new name per run) and, where missing, datibase on the SQL Server
    /// stand-in, made from the db/ scripts.
    /// </summary>
    public class DbFixture
    {
        public readonly string Server;
        public readonly string CodiceMedico;

        public DbFixture()
        {
            // The port can be set with SQLSERVER_PORT and defaults to 14330.
            Server = "127.0.0.1," + (Environment.GetEnvironmentVariable("SQLSERVER_PORT") ?? "14330");
            // Ticks / 10000 counts milliseconds, and % 100000 keeps the last five digits; a count
            // ending in 1234567 gives "P34567".
            CodiceMedico = "P" + (DateTime.UtcNow.Ticks / 10000 % 100000).ToString("00000");
            string dbDir = FindDbFolder();
            SqlCatalog.Create(Server, "DB" + CodiceMedico);
            SqlCatalog.RunScript(Server, "DB" + CodiceMedico, Path.Combine(dbDir, "medico.sql"));
            // False both when datibase is missing and when it lacks the table, so a partly built
            // catalog is rebuilt.
            if (!HasTable("datibase", "tickettab"))
            {
                SqlCatalog.Create(Server, "datibase");
                SqlCatalog.RunScript(Server, "datibase", Path.Combine(dbDir, "datibase.sql"));
            }
        }

        static string FindDbFolder()
        {
            // Searches upward from the test binaries' folder for the first folder that contains
            // db/medico.sql.
            DirectoryInfo dir = new DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory);
            while (dir != null && !File.Exists(Path.Combine(dir.FullName, "db", "medico.sql")))
                dir = dir.Parent;
            if (dir == null)
                throw new FileNotFoundException("db/medico.sql not found above " + AppDomain.CurrentDomain.BaseDirectory);
            return Path.Combine(dir.FullName, "db");
        }

        SqlConnection Open(string catalog)
        {
            SqlConnection conn = new SqlConnection("Data Source=" + Server + ";User ID=sa;Password=x;Pooling=false;Initial Catalog=" + catalog);
            conn.Open();
            return conn;
        }

        /// <summary>Whether the catalog can be opened and holds the table.</summary>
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

        /// <summary>Setup rows the program has no job to write, with parameters.</summary>
        public void Exec(string catalog, string sql, params object[] values)
        {
            using (SqlConnection conn = Open(catalog))
            using (SqlCommand cmd = new SqlCommand(sql, conn))
            {
                for (int i = 0; i < values.Length; i++)
                    cmd.Parameters.AddWithValue("p" + i, values[i]);
                cmd.ExecuteNonQuery();
            }
        }
    }

    /// <summary>
    /// xUnit runs classes of one collection one after the other, never in parallel with each other.
    /// </summary>
    [CollectionDefinition("sist")]
    public class SistCollection { }
}
