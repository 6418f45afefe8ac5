// Creates a catalog when absent, and runs a T-SQL script in it, batch by batch (batches split on GO lines), against a catalog: CreateDb <server> <catalog> <script>
using System;
using System.Data.SqlClient;
using System.IO;
using System.Text.RegularExpressions;

static class Program
{
    static int Main(string[] args)
    {
        if (args.Length != 3)
        {
            Console.Error.WriteLine("usage: CreateDb <server> <catalog> <script.sql>");
            return 2;
        }
        SqlCatalog.Create(args[0], args[1]);
        SqlCatalog.RunScript(args[0], args[1], args[2]);
        Console.WriteLine(args[2] + " run in catalog " + args[1]);
        return 0;
    }
}

/// <summary>What CreateDb does, also for the test fixtures that make their catalogs from db/.</summary>
public static class SqlCatalog
{
    static SqlConnection Open(string server, string catalog)
    {
        return new SqlConnection("Data Source=" + server + ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=" + catalog);
    }

    /// <summary>Creates the catalog unless the server has it; true when it was created.</summary>
    public static bool Create(string server, string catalog)
    {
        using (var master = Open(server, "master"))
        using (var exists = new SqlCommand("SELECT DB_ID(@catalog)", master))
        using (var create = new SqlCommand("CREATE DATABASE [" + catalog + "]", master))
        {
            master.Open();
            exists.Parameters.AddWithValue("@catalog", catalog);
            if (!(exists.ExecuteScalar() is DBNull)) return false;
            create.ExecuteNonQuery();
            return true;
        }
    }

    /// <summary>Runs the T-SQL script in the catalog, batch by batch.</summary>
    public static void RunScript(string server, string catalog, string script)
    {
        using (var connection = Open(server, catalog))
        {
            connection.Open();
            foreach (string batch in Regex.Split(File.ReadAllText(script), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
            {
                if (batch.Trim().Length == 0) continue;
                using (var command = new SqlCommand(batch, connection)) command.ExecuteNonQuery();
            }
        }
    }
}
