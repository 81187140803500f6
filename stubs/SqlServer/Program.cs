// SqlServerStub: a stand-in for Microsoft SQL Server, which cannot be installed here. It is a TDS 7.4
// server on 127.0.0.1 that the programs' unchanged System.Data.SqlClient code connects to (login sa,
// any password). Each database is one SQLite file in the data folder (master always exists); the
// T-SQL the programs send is parsed with ScriptDom and rewritten for SQLite, and the answers carry
// SQL Server's column types, row counts and error numbers.
//   dotnet SqlServerStub.dll --port 1433 --data <dir> [--trace <file>]
using System.Net;
using System.Net.Sockets;

namespace SqlServerStub;

public static class Program
{
    static StreamWriter trace;
    static readonly object traceLock = new();

    public static void Trace(int spid, string text)
    {
        if (trace == null) return;
        lock (traceLock) trace.WriteLine($"{DateTime.Now:HH:mm:ss.fff} [{spid}] {text}");
    }

    public static int Main(string[] args)
    {
        int port = 1433; string data = null, traceFile = null;
        for (int i = 0; i + 1 < args.Length; i += 2)
            switch (args[i])
            {
                case "--port": port = int.Parse(args[i + 1]); break;
                case "--data": data = args[i + 1]; break;
                case "--trace": traceFile = args[i + 1]; break;
                default: Console.Error.WriteLine("unknown option " + args[i]); return 2;
            }
        if (data == null) { Console.Error.WriteLine("usage: SqlServerStub --port 1433 --data <dir> [--trace <file>]"); return 2; }
        Db.DataDir = Path.GetFullPath(data);
        Directory.CreateDirectory(Db.DataDir);
        if (Db.Find("master") == null) Db.Create("master");
        if (traceFile != null) trace = new StreamWriter(traceFile, true) { AutoFlush = true };

        // load the parser and SQLite before the first client needs them
        new Thread(() =>
        {
            new Microsoft.SqlServer.TransactSql.ScriptDom.TSql160Parser(true).Parse(new StringReader("SELECT TOP 1 a FROM [t] WHERE b = @c"), out _);
            using var cn = new Microsoft.Data.Sqlite.SqliteConnection("Data Source=:memory:"); cn.Open();
        }) { IsBackground = true }.Start();
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SqlServerStub listening on 127.0.0.1:{port}, data in {Db.DataDir}");
        int spid = 50;
        while (true)
        {
            var client = listener.AcceptTcpClient();
            client.NoDelay = true;
            var session = new Session(client, Interlocked.Increment(ref spid));
            new Thread(session.Run) { IsBackground = true }.Start();
        }
    }
}
