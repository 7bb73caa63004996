// A stand-in for SQL Server for this project's runs and tests; it is no part of the program.
// It listens for TDS on 127.0.0.1 and runs the T-SQL that the program sends through
// System.Data.SqlClient (Mono) on one SQLite file per database (Microsoft.Data.Sqlite), in a data
// folder: master.db, and NAME.db for each database. Nothing is canned: every answer comes from the
// SQLite files.
//
// Start:  dotnet out-stubs/SqlServer/SqlServer.dll [PORT [DATA_FOLDER [USER PASSWORD]]]
//   PORT         TCP port on 127.0.0.1, 14330 when not given
//   DATA_FOLDER  folder of the database files, ./sqlserver-data when not given (made when missing)
//   USER PASSWORD  the one SQL login accepted; without them any SQL login is accepted
// Connection string: Data Source=127.0.0.1,14330;Initial Catalog=NAME;User ID=sa;Password=...;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Net;
using System.Net.Sockets;
using System.Text;
using System.Threading;

namespace SqlServerStandIn
{
    sealed class Server
    {
        public const string Version = "SQL Server stand-in 11.0.2100 on SQLite (stubs/SqlServer)";

        public readonly string Dir;
        public readonly string User, Password;
        readonly Dictionary<int, Session> sessions = new Dictionary<int, Session>();
        int nextSpid = 51;
        public readonly object Files = new object();

        Server(string dir, string user, string password)
        {
            Dir = dir; User = user; Password = password;
        }

        static int Main(string[] args)
        {
            Encoding.RegisterProvider(CodePagesEncodingProvider.Instance);
            int port = args.Length > 0 ? int.Parse(args[0]) : 14330;
            string dir = Path.GetFullPath(args.Length > 1 ? args[1] : "sqlserver-data");
            string user = args.Length > 3 ? args[2] : null, password = args.Length > 3 ? args[3] : null;
            Directory.CreateDirectory(dir);
            var srv = new Server(dir, user, password);
            if (srv.PathOf("master") == null) Lite.Open(Path.Combine(dir, "master.db"), "master", true).Dispose();
            var listener = new TcpListener(IPAddress.Loopback, port);
            listener.Start();
            Console.WriteLine("SQL Server stand-in listening on 127.0.0.1:" + port + ", data in " + dir
                + (user == null ? ", any SQL login" : ", login " + user));
            while (true)
            {
                var client = listener.AcceptTcpClient();
                client.NoDelay = true;
                Session s;
                lock (srv.sessions)
                {
                    while (srv.sessions.ContainsKey(srv.nextSpid)) srv.nextSpid = srv.nextSpid >= 32000 ? 51 : srv.nextSpid + 1;
                    s = new Session(srv, client, srv.nextSpid++);
                    srv.sessions[s.Spid] = s;
                }
                var th = new Thread(s.Run) { IsBackground = true, Name = "spid " + s.Spid };
                s.Thread = th;
                th.Start();
            }
        }

        public void Remove(Session s) { lock (sessions) sessions.Remove(s.Spid); }

        public List<Session> Sessions() { lock (sessions) return sessions.Values.ToList(); }

        public Session Find(int spid) { lock (sessions) return sessions.TryGetValue(spid, out var s) ? s : null; }

        // ---- database files ----

        public static bool ValidName(string n) =>
            !string.IsNullOrWhiteSpace(n) && n.Length <= 128 && n.IndexOfAny(new[] { '/', '\\', ':', '*', '?', '"', '<', '>', '|', '\0' }) < 0 && n != "." && n != "..";

        /// <summary>The file of a database (names match without regard to case), or null.</summary>
        public string PathOf(string db)
        {
            if (!ValidName(db)) return null;
            foreach (var f in Directory.GetFiles(Dir))
                if (Path.GetExtension(f) == ".db" && string.Equals(Path.GetFileNameWithoutExtension(f), db, StringComparison.OrdinalIgnoreCase))
                    return f;
            return null;
        }

        public string NewPath(string db) => Path.Combine(Dir, db + ".db");

        /// <summary>The databases: master first (dbid 1), then the others by name from dbid 5.</summary>
        public List<(string Name, string Path, int Id)> Databases()
        {
            var r = new List<(string, string, int)>();
            var others = Directory.GetFiles(Dir).Where(f => Path.GetExtension(f) == ".db")
                .Select(f => (Name: Path.GetFileNameWithoutExtension(f), Path: f))
                .Where(x => !string.Equals(x.Name, "master", StringComparison.OrdinalIgnoreCase))
                .OrderBy(x => x.Name, StringComparer.OrdinalIgnoreCase).ToList();
            var m = PathOf("master");
            if (m != null) r.Add(("master", m, 1));
            int id = 5;
            foreach (var o in others) r.Add((o.Name, o.Path, id++));
            return r;
        }

        /// <summary>A path the program names (Windows form allowed: drive letters dropped, '\' read as '/');
        /// a relative one is taken in the data folder.</summary>
        public string HostPath(string p)
        {
            p = (p ?? "").Trim().Replace('\\', '/');
            if (p.Length >= 2 && char.IsLetter(p[0]) && p[1] == ':') p = p.Substring(2);
            return Path.IsPathRooted(p) ? p : Path.Combine(Dir, p);
        }

        public static void DeleteDbFiles(string path)
        {
            foreach (var f in new[] { path, path + "-wal", path + "-shm", path + "-journal" })
                if (File.Exists(f)) File.Delete(f);
        }
    }
}
