// Part of the stand-in for SQL Server: command line, start-up scripts and the TCP listener on 127.0.0.1.
// Usage: SqlServerStandIn --port 1433 --db file.db [--cert server.pfx] [script.sql ...]
using System.Net;
using System.Net.Sockets;
using System.Security.Cryptography.X509Certificates;

namespace SqlServerStandIn;

/// <summary>
/// Runs the script arguments on one shared Engine, then serves each client through Tds on its own
/// background thread; it listens only on loopback, unlike SQL Server, which can also accept remote
/// connections.
/// </summary>
public static class Program
{
    public static int Main(string[] args)
    {
        int port = 1433; string db = null, certPath = null; var scripts = new List<string>();
        for (int i = 0; i < args.Length; i++)
            switch (args[i])
            {
                case "--port": port = int.Parse(args[++i]); break;
                case "--db": db = args[++i]; break;
                case "--cert": certPath = args[++i]; break;
                default: scripts.Add(args[i]); break;
            }
        if (db == null) { Console.Error.WriteLine("usage: SqlServerStandIn --port N --db file.db [--cert server.pfx] [script.sql ...]"); return 2; }

        certPath ??= Path.GetFullPath(Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "cert", "server.pfx"));
        X509Certificate2 cert = null;
        if (File.Exists(certPath)) cert = X509CertificateLoader.LoadPkcs12FromFile(certPath, "", X509KeyStorageFlags.Exportable);
        else Console.Error.WriteLine($"no certificate at {certPath}: Encrypt=True clients will be refused (run make-cert.sh)");

        var engine = new Engine(db);
        foreach (var s in scripts) engine.RunScript(s);

        var listener = new TcpListener(IPAddress.Loopback, port);
        listener.Start();
        Console.WriteLine($"ready 127.0.0.1,{port}");
        Console.Out.Flush();
        // Under `dotnet run` we are its child: stop when it is stopped (killing it does not pass the signal on).
        int parent = ParentPid();
        if (File.Exists($"/proc/{parent}/comm") && File.ReadAllText($"/proc/{parent}/comm").Trim() == "dotnet")
            new Thread(() => { while (true) { Thread.Sleep(1000); if (ParentPid() != parent) Environment.Exit(0); } }) { IsBackground = true }.Start();
        while (true)
        {
            var client = listener.AcceptTcpClient();
            client.NoDelay = true;
            new Thread(new Tds(client, cert, engine).Run) { IsBackground = true }.Start();
        }
    }

    static int ParentPid()
    {
        try { var s = File.ReadAllText("/proc/self/stat"); return int.Parse(s[(s.LastIndexOf(')') + 2)..].Split(' ')[1]); }
        catch (IOException) { return -1; }
    }
}
