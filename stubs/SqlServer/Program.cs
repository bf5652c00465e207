// Stand-in for Microsoft SQL Server: listens with TDS on 127.0.0.1:1433 and hands the T-SQL on to MariaDB.
// Settings (environment or arguments):
//   SQLSTANDIN_PORT / --port N         TDS port (default 1433)
//   SQLSTANDIN_MYSQL / --mysql "..."   MySqlConnector connection string of the MariaDB server
//                                      (default Server=127.0.0.1;Port=3307;User ID=root;Password=)
//   SQLSTANDIN_LOGINS "user:pwd,..."   if set, only these SQL logins are accepted (else any)
//   SQLSTANDIN_TRACE=1                 print every statement sent to MariaDB
using System.Net;
using System.Net.Sockets;
using MySqlConnector;

namespace SqlServerStandIn;

public static class Server
{
    public static string MySqlConnectionString;
    public static bool Trace;
    public static Dictionary<string, string> Logins;
    public static readonly HashSet<Session> Sessions = new();

    public static int Main(string[] args)
    {
        int port = int.TryParse(Environment.GetEnvironmentVariable("SQLSTANDIN_PORT"), out var p) ? p : 1433;
        string my = Environment.GetEnvironmentVariable("SQLSTANDIN_MYSQL") ?? "Server=127.0.0.1;Port=3307;User ID=root;Password=";
        for (int i = 0; i + 1 < args.Length; i++)
        {
            if (args[i] == "--port") port = int.Parse(args[++i]);
            else if (args[i] == "--mysql") my = args[++i];
        }
        Trace = Environment.GetEnvironmentVariable("SQLSTANDIN_TRACE") == "1";
        var logins = Environment.GetEnvironmentVariable("SQLSTANDIN_LOGINS");
        if (!string.IsNullOrEmpty(logins))
            Logins = logins.Split(',').Select(x => x.Split(':', 2)).ToDictionary(x => x[0], x => x.Length > 1 ? x[1] : "", StringComparer.OrdinalIgnoreCase);
        MySqlConnectionString = new MySqlConnectionStringBuilder(my)
        {
            AllowUserVariables = true, ConvertZeroDateTime = true, CharacterSet = "utf8mb4", UseAffectedRows = false,
            TreatTinyAsBoolean = true, Pooling = true, AllowLoadLocalInfile = false, DefaultCommandTimeout = 0,
        }.ConnectionString;

        for (int tries = 0; ; tries++)
        {
            try
            {
                using var c = new MySqlConnection(MySqlConnectionString);
                c.Open();
                new MySqlCommand("CREATE DATABASE IF NOT EXISTS master CHARACTER SET utf8mb4 COLLATE utf8mb4_general_ci", c).ExecuteNonQuery();
                Session.InitDb(c, "master");
                new MySqlCommand("CREATE OR REPLACE VIEW master.sysdatabases AS SELECT schema_name AS name, schema_name AS dbid FROM information_schema.schemata WHERE schema_name NOT IN ('mysql','performance_schema','information_schema','sys')", c).ExecuteNonQuery();
                break;
            }
            catch (Exception e) when (tries < 60) { Console.Error.WriteLine("waiting for MariaDB: " + e.Message); Thread.Sleep(500); }
        }
        // Only the loopback address is bound, so unlike SQL Server, which can take connections
        // from other hosts, this listener can be reached from the same machine alone.
        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"SQL Server stand-in listening on 127.0.0.1:{port}");
        while (true)
        {
            var client = listener.AcceptTcpClient();
            client.NoDelay = true;
            var s = new Session(client);
            new Thread(() => { lock (Sessions) Sessions.Add(s); try { s.Run(); } finally { lock (Sessions) Sessions.Remove(s); } }) { IsBackground = true }.Start();
        }
    }
}
