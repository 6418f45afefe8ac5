// Runs a T-SQL script, batch by batch (batches split on GO lines), against a catalog: CreateDb <server> <catalog> <script>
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
        string connectionString = "Data Source=" + args[0] + ";Initial Catalog=" + args[1] + ";User ID=sa;Password=sa";
        using (var connection = new SqlConnection(connectionString))
        {
            connection.Open();
            foreach (string batch in Regex.Split(File.ReadAllText(args[2]), @"^\s*GO\s*$", RegexOptions.Multiline | RegexOptions.IgnoreCase))
            {
                if (batch.Trim().Length == 0) continue;
                using (var command = new SqlCommand(batch, connection)) command.ExecuteNonQuery();
            }
        }
        Console.WriteLine("catalog " + args[1] + " created from " + args[2]);
        return 0;
    }
}
