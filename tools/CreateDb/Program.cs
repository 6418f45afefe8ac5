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
        string server = "Data Source=" + args[0] + ";User ID=sa;Password=sa;Pooling=false;Initial Catalog=";
        using (var master = new SqlConnection(server + "master"))
        using (var exists = new SqlCommand("SELECT DB_ID(@catalog)", master))
        using (var create = new SqlCommand("CREATE DATABASE [" + args[1] + "]", master))
        {
            master.Open();
            exists.Parameters.AddWithValue("@catalog", args[1]);
            if (exists.ExecuteScalar() is DBNull) create.ExecuteNonQuery();
        }
        using (var connection = new SqlConnection(server + args[1]))
        {
            connection.Open();
            foreach (string batch in Regex.Split(File.ReadAllText(args[2]), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
            {
                if (batch.Trim().Length == 0) continue;
                using (var command = new SqlCommand(batch, connection)) command.ExecuteNonQuery();
            }
        }
        Console.WriteLine(args[2] + " run in catalog " + args[1]);
        return 0;
    }
}
