// Stands in for SQL Server (instance "(local)\SQLEXPRESS") and its SQL Browser service: listens for
// TDS clients on 127.0.0.1 TCP 1433, answers the instance lookup on UDP 1434, and keeps its data in
// MariaDB. Settings (administrator login, MariaDB connection) come from standin.json.
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Text.Json;
using MySqlConnector;

namespace SqlServerStandIn;

/// <summary>
/// Loads the settings, creates the MariaDB databases and tables that hold logins and database
/// users, then gives each accepted TDS connection its own Session on a background thread. A second
/// background thread answers SQL Browser lookups.
/// </summary>
sealed class Settings
{
    public string AdminLogin { get; set; } = "sa";
    public string AdminPassword { get; set; } = "";
    public string MariaDb { get; set; } = "";
    public int Port { get; set; } = 1433;
    public string[] Instances { get; set; } = { "SQLEXPRESS", "MSSQLSERVER" };
    public string DumpProgram { get; set; } = "mariadb-dump";
    public bool LogSql { get; set; }
}

static class Program
{
    public const string VersionText = "Microsoft SQL Server 2019 (stand-in over MariaDB)";

    static int Main(string[] argv)
    {
        string file = argv.Length > 0 ? argv[0] : Path.Combine(AppContext.BaseDirectory, "standin.json");
        var cfg = JsonSerializer.Deserialize<Settings>(File.ReadAllText(file), new JsonSerializerOptions { ReadCommentHandling = JsonCommentHandling.Skip });
        if (Environment.GetEnvironmentVariable("STANDIN_MARIADB") is { Length: > 0 } env) cfg.MariaDb = env;
        var csb = new MySqlConnectionStringBuilder(cfg.MariaDb)
        {
            AllowUserVariables = true, GuidFormat = MySqlGuidFormat.None, ConvertZeroDateTime = true, Database = ""
        };
        cfg.MariaDb = csb.ConnectionString;

        using (var c = new MySqlConnection(cfg.MariaDb))
        {
            c.Open();
            foreach (var sql in new[] {
                "CREATE DATABASE IF NOT EXISTS master",
                $"CREATE DATABASE IF NOT EXISTS {Session.MetaDb}",
                $"CREATE TABLE IF NOT EXISTS {Session.MetaDb}.logins (name VARCHAR(128) PRIMARY KEY, pwhash VARCHAR(64) NOT NULL, sysadmin TINYINT(1) NOT NULL, defdb VARCHAR(128))",
                $"CREATE TABLE IF NOT EXISTS {Session.MetaDb}.users (db VARCHAR(128), name VARCHAR(128), login VARCHAR(128), PRIMARY KEY (db, name))" })
                new MySqlCommand(sql, c).ExecuteNonQuery();
        }

        var tcp = new TcpListener(IPAddress.Loopback, cfg.Port);
        try { tcp.Start(); }
        catch (SocketException e) { Console.Error.WriteLine($"127.0.0.1:{cfg.Port}: {e.Message}"); return 1; }
        new Thread(() => Browser(cfg)) { IsBackground = true }.Start();
        Console.WriteLine($"SQL Server stand-in on 127.0.0.1:{cfg.Port}, browser on UDP 1434, MariaDB {csb.Server}");
        while (true)
        {
            var client = tcp.AcceptTcpClient();
            client.NoDelay = true;
            new Thread(() => { using (client) new Session(client.GetStream(), cfg).Run(); }) { IsBackground = true }.Start();
        }
    }

    /// <summary>SQL Browser: 0x02/0x03 (all instances) and 0x04 + instance name get the instance's TCP port.</summary>
    static void Browser(Settings cfg)
    {
        using var udp = new UdpClient(new IPEndPoint(IPAddress.Loopback, 1434));
        while (true)
        {
            IPEndPoint from = null;
            byte[] q;
            try { q = udp.Receive(ref from); } catch (SocketException) { continue; }
            if (q.Length == 0) continue;
            IEnumerable<string> names = cfg.Instances;
            if (q[0] == 0x04)
            {
                string asked = Encoding.ASCII.GetString(q, 1, q.Length - 1).TrimEnd('\0');
                names = cfg.Instances.Where(i => i.Equals(asked, StringComparison.OrdinalIgnoreCase)).ToList();
            }
            else if (q[0] != 0x02 && q[0] != 0x03) continue;
            // Every configured instance is reported on this one TCP port, whereas each SQL Server
            // instance listens on its own port.
            var text = string.Concat(names.Select(i =>
                $"ServerName;{Environment.MachineName};InstanceName;{i};IsClustered;No;Version;15.0.2000.5;tcp;{cfg.Port};;"));
            if (text.Length == 0) continue;
            var body = Encoding.ASCII.GetBytes(text);
            var reply = new byte[3 + body.Length];
            reply[0] = 0x05; reply[1] = (byte)body.Length; reply[2] = (byte)(body.Length >> 8);
            body.CopyTo(reply, 3);
            udp.Send(reply, reply.Length, from);
        }
    }
}
