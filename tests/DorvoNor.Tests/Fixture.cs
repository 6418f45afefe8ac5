using System;
using System.Data.SqlClient;
using System.IO;
using Xunit;

[assembly: CollectionBehavior(DisableTestParallelization = true)]

namespace DorvoNor.Tests
{
    /// <summary>
    /// A doctor's catalog (a new name per run) on the SQL Server stand-in, made from db/medico.sql, holding the
    /// patients the tests open, and datibase where missing; the consents live in the SIST stand-in (http://127.0.0.1:8090/sist/).
    /// </summary>
    public class Fixture
    {
        public readonly string Server;
        public readonly string CodiceMedico;
        public const string CfMedico = "RSSMRA70A01H501S";
        private static readonly Random caso = new Random();

        public Fixture()
        {
            Server = "127.0.0.1," + (Environment.GetEnvironmentVariable("SQLSERVER_PORT") ?? "14330");
            CodiceMedico = "D" + (DateTime.UtcNow.Ticks / 10000 % 100000).ToString("00000");
            SqlCatalog.Create(Server, "DB" + CodiceMedico);
            SqlCatalog.RunScript(Server, "DB" + CodiceMedico, Path.Combine(DbFolder(), "medico.sql"));
            if (SqlCatalog.Create(Server, "datibase"))
                SqlCatalog.RunScript(Server, "datibase", Path.Combine(DbFolder(), "datibase.sql"));
        }

        /// <summary>
        /// A new patient (a CF of the right form never used before, so SIST holds no consent for it) born on the
        /// given date.
        /// </summary>
        public string NuovoPaziente(string cognome, DateTime nascita)
        {
            string lettere = "";
            lock (caso)
                for (int i = 0; i < 6; i++) lettere += (char)('A' + caso.Next(26));
            string cf = lettere + nascita.ToString("yy") + "A" + nascita.ToString("dd") + "H501Z";
            Exec("DB" + CodiceMedico, "INSERT INTO [Anagrafica Pazienti] (Codice, Tipologia, Cognome, Nome, Datanascita, CF) VALUES (@p0, 'ASS', @p1, 'PROVA', @p2, @p0)", cf, cognome, nascita);
            return cf;
        }

        static string DbFolder()
        {
            DirectoryInfo dir = new DirectoryInfo(Path.GetDirectoryName(typeof(Fixture).Assembly.Location));
            while (dir != null && !File.Exists(Path.Combine(dir.FullName, "db", "medico.sql")))
                dir = dir.Parent;
            if (dir == null)
                throw new FileNotFoundException("db/medico.sql not found above " + typeof(Fixture).Assembly.Location);
            return Path.Combine(dir.FullName, "db");
        }

        SqlConnection Open(string catalog)
        {
            SqlConnection conn = new SqlConnection("Data Source=" + Server + ";User ID=sa;Password=x;Pooling=false;Initial Catalog=" + catalog);
            conn.Open();
            return conn;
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
}
