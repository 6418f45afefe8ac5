// SQL Server stand-in: entry point. Listens on 127.0.0.1:<port> and serves each TDS connection on its own thread;
// every catalog is a SQLite file <dataDir>/<catalog>.db. Usage: SqlServer <port> <dataDir>
using System.Net;
using System.Net.Sockets;
using System.Text;

namespace SqlServerStandIn;

static class Program
{
    public static string DataDir;

    static void Main(string[] args)
    {
        Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
        int port = args.Length > 0 ? int.Parse(args[0]) : 14330;
        DataDir = Path.GetFullPath(args.Length > 1 ? args[1] : "data");
        Directory.CreateDirectory(DataDir);
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}, catalogs in {DataDir}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            new Thread(() => new TdsSession(client).Run()) { IsBackground = true }.Start();
        }
    }
}
