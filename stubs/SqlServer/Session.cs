// Part of the SQL Server stand-in (stubs/SqlServer): one client connection. Prelogin (no
// encryption), SQL login, SQL batches, RPC (sp_executesql, procedures by name), the transaction
// manager requests of SqlTransaction, resets of pooled connections and attention.
using System;
using System.Collections.Generic;
using System.IO;
using System.Net.Sockets;
using System.Text;
using System.Threading;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn
{
    /// <summary>Ends the batch after an error has been written.</summary>
    sealed class Abort : Exception { }

    /// <summary>RETURN in a procedure or batch.</summary>
    sealed class ReturnSignal : Exception
    {
        public readonly int Value;
        public ReturnSignal(int v) { Value = v; }
    }

    sealed partial class Session
    {
        readonly Server srv;
        readonly TcpClient client;
        PacketIO io;
        public readonly int Spid;
        public Thread Thread;
        public readonly Ctx ctx = new Ctx();
        public SqliteConnection Conn;
        public string Host = "", App = "";
        public readonly DateTime LoginTime = DateTime.Now;
        public volatile bool Busy;
        string loginDb;
        bool loggedIn, noCount, error;
        long tranId;
        TdsWriter w;
        int procDepth;
        string procName = "";
        Dictionary<string, object> prms = NewParams();
        static readonly string ServerName = Environment.MachineName;

        public Session(Server s, TcpClient c, int spid)
        {
            srv = s; client = c; Spid = spid; ctx.Spid = spid;
        }

        public string Db => ctx.Db;

        static Dictionary<string, object> NewParams() => new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);

        public void Run()
        {
            try
            {
                io = new PacketIO(client.GetStream()) { Spid = Spid };
                while (io.Read(out byte type, out byte status, out byte[] payload))
                {
                    switch (type)
                    {
                        case 0x12: Prelogin(); break;
                        case 0x10: if (!Login(payload)) return; break;
                        case 0x01:
                        case 0x03:
                        case 0x0E:
                            if (!loggedIn) return;
                            Busy = true;
                            try { Request(type, status, payload); } finally { Busy = false; }
                            break;
                        // An attention is read by the same thread that runs requests, so it is
                        // handled only after the running request has finished and cannot cancel
                        // it, unlike SQL Server, which stops the running batch.
                        case 0x06:
                            var a = new TdsWriter();
                            a.Done(Tok.Done, Tok.DoneAttn, 0, 0);
                            io.Send(0x04, a.ToArray());
                            break;
                        default: return;
                    }
                }
            }
            catch (IOException) { }
            catch (ObjectDisposedException) { }
            catch (SocketException) { }
            catch (Exception e) { Console.Error.WriteLine("spid " + Spid + ": " + e); }
            finally
            {
                try
                {
                    if (Conn != null && raw.sqlite3_get_autocommit(Conn.Handle) == 0) Lite.Exec(Conn, "ROLLBACK");
                }
                catch { }
                Conn?.Dispose();
                Conn = null;
                srv.Remove(this);
                client.Close();
            }
        }

        /// <summary>KILL: ends this session's connection.</summary>
        public void Kill()
        {
            try { client.Client.Shutdown(SocketShutdown.Both); } catch { }
            client.Close();
        }

        /// <summary>
        /// Every prelogin is answered with encryption not supported (option 1 set to 2), so clients
        /// must connect without encryption, while SQL Server can offer and negotiate TLS at this
        /// step.
        /// </summary>
        void Prelogin()
        {
            // VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS, terminator
            var opts = new (int tok, byte[] data)[]
            {
                (0, new byte[] { 11, 0, 0x08, 0x34, 0, 0 }),
                (1, new byte[] { 2 }),
                (2, new byte[] { 0 }),
                (3, new byte[] { 0, 0, 0, 0 }),
                (4, new byte[] { 0 }),
            };
            var b = new TdsWriter();
            int off = opts.Length * 5 + 1;
            foreach (var o in opts) { b.U8(o.tok); b.U16BE(off); b.U16BE(o.data.Length); off += o.data.Length; }
            b.U8(0xFF);
            foreach (var o in opts) b.Raw(o.data);
            io.Send(0x04, b.ToArray());
        }

        bool Login(byte[] p)
        {
            var r = new TdsReader(p);
            r.I32();
            uint ver = (uint)r.I32();
            int packetSize = r.I32();
            r.P = 25;
            int of2 = r.U8();
            r.P = 27;
            int of3 = r.U8();
            string Field(int at)
            {
                var f = new TdsReader(p, at);
                int off = f.U16(), cch = f.U16();
                return cch == 0 ? "" : new TdsReader(p, off).Uni(cch);
            }
            Host = Field(36);
            string user = Field(40);
            var pr = new TdsReader(p, 44);
            int poff = pr.U16(), pcch = pr.U16();
            var pb = new byte[pcch * 2];
            for (int i = 0; i < pb.Length; i++)
            {
                int x = p[poff + i] ^ 0xA5;
                pb[i] = (byte)((x >> 4) | (x << 4));
            }
            string password = Encoding.Unicode.GetString(pb);
            App = Field(48);
            string db = Field(68);
            w = new TdsWriter();
            // A login flagged for integrated (Windows) authentication is always refused with error
            // 18452, whereas SQL Server can accept Windows logins.
            if ((of2 & 0x80) != 0)
                return LoginFail(new TsqlError(18452, "Login failed. The login is from an untrusted domain and cannot be used with Integrated authentication.", 14));
            // With no login configured at start, any user name and password pass, unlike SQL
            // Server, which checks every SQL login against its own logins.
            if (srv.User != null && (!string.Equals(user, srv.User, StringComparison.OrdinalIgnoreCase) || password != srv.Password))
                return LoginFail(new TsqlError(18456, "Login failed for user '" + user + "'.", 14));
            if (string.IsNullOrEmpty(db)) db = "master";
            string path = srv.PathOf(db);
            if (path == null)
            {
                w.Message(true, 4060, 1, 11, "Cannot open database \"" + db + "\" requested by the login. The login failed.", ServerName, "", 1);
                return LoginFail(new TsqlError(18456, "Login failed for user '" + user + "'.", 14));
            }
            string name = Path.GetFileNameWithoutExtension(path);
            Conn = Lite.Open(path, name, false);
            ctx.Db = loginDb = name;
            ctx.Login = user;
            int ps = Math.Max(512, Math.Min(32767, packetSize == 0 ? 4096 : packetSize));
            uint tds = Math.Min(ver, 0x74000004u);
            w.EnvString(1, name, "master");
            w.Message(false, 5701, 2, 0, "Changed database context to '" + name + "'.", ServerName, "", 1);
            w.EnvBytes(7, Collation.Bytes, null);
            w.EnvString(2, "us_english", "");
            w.Message(false, 5703, 1, 0, "Changed language setting to us_english.", ServerName, "", 1);
            w.EnvString(4, ps.ToString(), "4096");
            w.Sized(Tok.LoginAck, b =>
            {
                b.U8(1);
                b.U8((int)(tds >> 24)); b.U8((int)(tds >> 16)); b.U8((int)(tds >> 8)); b.U8((int)tds);
                b.BVar("SQL Server stand-in");
                b.U8(11); b.U8(0); b.U8(0x08); b.U8(0x34);
            });
            if ((of3 & 0x10) != 0) { w.U8(Tok.FeatureExtAck); w.U8(0xFF); }
            w.Done(Tok.Done, 0, 0, 0);
            io.Send(0x04, w.ToArray());
            io.Size = ps;
            loggedIn = true;
            LoadFuncs();
            return true;
        }

        bool LoginFail(TsqlError e)
        {
            w.Message(true, e.Number, e.State, e.Class, e.Message, ServerName, "", 1);
            w.Done(Tok.Done, Tok.DoneError, 0, 0);
            io.Send(0x04, w.ToArray());
            return false;
        }

        void Request(byte type, byte status, byte[] p)
        {
            w = new TdsWriter();
            error = false;
            try
            {
                if ((status & 0x18) != 0) Reset((status & 0x10) != 0);
                switch (type)
                {
                    case 0x01: Batch(p); break;
                    case 0x03: Rpc(p); break;
                    default: Tm(p); break;
                }
            }
            catch (Exception e) when (!(e is IOException))
            {
                Error(e is TsqlError te ? te : e is LiteError le ? Map(le) : new TsqlError(50000, "Stand-in failure: " + e.Message));
                w.Done(Tok.Done, Tok.DoneError, 0, 0);
            }
            io.Send(0x04, w.ToArray());
        }

        /// <summary>The reset a pooled connection asks for before its next request.</summary>
        void Reset(bool keepTran)
        {
            if (!keepTran && ctx.TranCount > 0)
            {
                ctx.TranCount = 0;
                if (raw.sqlite3_get_autocommit(Conn.Handle) == 0) Lite.Exec(Conn, "ROLLBACK");
            }
            noCount = false;
            if (!string.Equals(ctx.Db, loginDb, StringComparison.OrdinalIgnoreCase) && srv.PathOf(loginDb) != null) SwitchDb(loginDb, false);
            w.EnvBytes(18, null, null);
        }

        void Batch(byte[] p)
        {
            var r = new TdsReader(p);
            r.SkipAllHeaders();
            string sql = r.Uni(r.Left / 2);
            prms = NewParams();
            ctx.ScopeIdentity = null;
            RunText(sql);
            w.Done(Tok.Done, error ? Tok.DoneError : 0, 0, 0);
        }

        void Rpc(byte[] p)
        {
            var r = new TdsReader(p);
            r.SkipAllHeaders();
            while (r.Left > 0)
            {
                int nl = r.U16();
                string name;
                if (nl == 0xFFFF)
                {
                    int id = r.U16();
                    name = id == 10 ? "sp_executesql" : "#" + id;
                }
                else name = r.Uni(nl);
                r.U16();
                var args = new List<Arg>();
                while (r.Left > 0)
                {
                    byte b = r.Peek;
                    if (b == 0x80 || b == 0xFF || b == 0xFE) break;
                    string pn = r.BVar();
                    int flags = r.U8();
                    args.Add(new Arg { Name = pn, Value = r.ParamValue(), Output = (flags & 1) != 0 });
                }
                if (r.Left > 0) r.U8();
                error = false;
                ctx.ScopeIdentity = null;
                int status = 0;
                procDepth++;
                try { status = Call(Lite.ObjName(name), args); }
                catch (Abort) { }
                catch (ReturnSignal rs) { status = rs.Value; }
                catch (TsqlError e) { Error(e); }
                catch (LiteError e) { Error(Map(e)); }
                finally { procDepth--; }
                w.U8(Tok.ReturnStatus);
                w.I32(status);
                w.Done(Tok.DoneProc, (error ? Tok.DoneError : 0) | (r.Left > 0 ? Tok.DoneMore : 0), 0, 0);
            }
        }

        void Tm(byte[] p)
        {
            var r = new TdsReader(p);
            r.SkipAllHeaders();
            int type = r.U16();
            try
            {
                switch (type)
                {
                    case 5:
                        BeginTran();
                        break;
                    case 7:
                    case 8:
                        {
                            string name = r.Left > 0 ? r.BVar() : "";
                            int flags = r.Left > 0 ? r.U8() : 0;
                            if (type == 7) Commit();
                            else if (name.Length > 0 && ctx.TranCount > 0) Lite.Exec(Conn, "ROLLBACK TO " + Lexer.Quote(name));
                            else Rollback();
                            if ((flags & 1) != 0) BeginTran();
                            break;
                        }
                    case 9:
                        {
                            string name = r.Left > 0 ? r.BVar() : "";
                            if (ctx.TranCount == 0) throw new TsqlError(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.");
                            Lite.Exec(Conn, "SAVEPOINT " + Lexer.Quote(name));
                            break;
                        }
                    default:
                        // Only begin, commit, rollback and save (types 5, 7, 8 and 9) are handled,
                        // whereas SQL Server also serves other transaction manager requests, such
                        // as those for distributed transactions.
                        throw new TsqlError(50000, "Transaction manager request " + type + " is not supported by this stand-in.");
                }
            }
            catch (TsqlError e) { Error(e); }
            catch (LiteError e) { Error(Map(e)); }
            w.Done(Tok.Done, error ? Tok.DoneError : 0, 0, 0);
        }

        // ---- transactions ----

        byte[] TranBytes() => BitConverter.GetBytes(tranId);

        void BeginTran()
        {
            if (ctx.TranCount == 0)
            {
                // BEGIN IMMEDIATE takes SQLite's write lock on the whole database file at once, so
                // another session's begin or write on that database waits or fails (Map turns busy
                // and locked into 1222). SQL Server takes row and page locks only as statements
                // run.
                Lite.Exec(Conn, "BEGIN IMMEDIATE");
                tranId++;
                w.EnvBytes(8, TranBytes(), null);
            }
            ctx.TranCount++;
        }

        void Commit()
        {
            if (ctx.TranCount == 0) throw new TsqlError(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            if (--ctx.TranCount == 0)
            {
                Lite.Exec(Conn, "COMMIT");
                w.EnvBytes(9, null, TranBytes());
            }
        }

        void Rollback()
        {
            if (ctx.TranCount == 0) throw new TsqlError(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.");
            ctx.TranCount = 0;
            if (raw.sqlite3_get_autocommit(Conn.Handle) == 0) Lite.Exec(Conn, "ROLLBACK");
            w.EnvBytes(10, null, TranBytes());
        }

        // ---- messages ----

        void Error(TsqlError e)
        {
            error = true;
            w.Message(true, e.Number, e.State, e.Class, e.Message, ServerName, procName, 1);
        }

        void Info(int number, string text) => w.Message(false, number, 1, 0, text, ServerName, procName, 1);

        /// <summary>A SQLite error as the SQL Server error a client expects.</summary>
        TsqlError Map(LiteError e)
        {
            string m = e.Message ?? "";
            if (TsqlError.Last != null && TsqlError.Last.Message == m) return TsqlError.Last;
            string After(string prefix) => m.Substring(prefix.Length).Trim();
            if (m.StartsWith("UNIQUE constraint failed:"))
            {
                string tc = After("UNIQUE constraint failed:");
                string tbl = tc.Split('.')[0];
                return new TsqlError(2627, "Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key in object 'dbo." + tbl + "'. (" + tc + ")", 14);
            }
            if (m.StartsWith("NOT NULL constraint failed:"))
            {
                var tc = After("NOT NULL constraint failed:").Split('.');
                return new TsqlError(515, "Cannot insert the value NULL into column '" + tc[tc.Length - 1] + "', table '" + ctx.Db + ".dbo." + tc[0] + "'; column does not allow nulls. INSERT fails.");
            }
            if (m.StartsWith("FOREIGN KEY constraint failed")) return new TsqlError(547, "The statement conflicted with a FOREIGN KEY constraint.");
            if (m.StartsWith("CHECK constraint failed")) return new TsqlError(547, "The statement conflicted with a CHECK constraint. (" + m + ")");
            if (m.StartsWith("no such table:")) return new TsqlError(208, "Invalid object name '" + After("no such table:").Replace("main.", "") + "'.");
            if (m.StartsWith("no such column:")) return new TsqlError(207, "Invalid column name '" + After("no such column:") + "'.");
            if (m.StartsWith("no such function:")) return new TsqlError(195, "'" + After("no such function:") + "' is not a recognized built-in function name.", 15);
            if (m.Contains(" already exists"))
            {
                var parts = m.Split(' ');
                return new TsqlError(2714, "There is already an object named '" + (parts.Length > 1 ? parts[1].Trim('"') : m) + "' in the database.");
            }
            if (m.Contains("syntax error"))
            {
                int a = m.IndexOf('"'), b = a >= 0 ? m.IndexOf('"', a + 1) : -1;
                return new TsqlError(102, "Incorrect syntax near '" + (b > a ? m.Substring(a + 1, b - a - 1) : m) + "'.", 15);
            }
            int code = e.Code & 0xFF;
            if (code == 5 || code == 6) return new TsqlError(1222, "Lock request time out period exceeded.");
            return new TsqlError(50000, m);
        }

        void LoadFuncs()
        {
            ctx.Funcs.Clear();
            var r = Lite.Run(Conn, "SELECT name, returns, body FROM __tds_routines WHERE kind = 'FN'");
            foreach (var row in r.Rows)
                ctx.Funcs[(string)row[0]] = (TType.Parse((string)row[1]), Lexer.Lex((string)row[2]));
        }

        void SwitchDb(string name, bool announce)
        {
            string path = srv.PathOf(name) ?? throw new TsqlError(911, "Database '" + name + "' does not exist. Make sure that the name is entered correctly.");
            string real = Path.GetFileNameWithoutExtension(path);
            if (ctx.TranCount > 0 && !string.Equals(real, ctx.Db, StringComparison.OrdinalIgnoreCase))
                throw new TsqlError(50000, "Changing the database inside a transaction is not supported by this stand-in.");
            var c = Lite.Open(path, real, false);
            Conn?.Dispose();
            Conn = c;
            string old = ctx.Db;
            ctx.Db = real;
            LoadFuncs();
            if (announce)
            {
                w.EnvString(1, real, old);
                Info(5701, "Changed database context to '" + real + "'.");
            }
        }
    }

    sealed class Arg
    {
        public string Name;
        public object Value;
        public bool Output, IsDefault;
    }
}
