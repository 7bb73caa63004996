// Part of the SQL Server stand-in (stubs/SqlServer): runs the statements of a batch, a procedure or
// sp_executesql on the session's SQLite file and writes their results (result sets, row counts,
// errors): queries and changes, transactions, USE, SET, EXEC, and the statements that change the
// schema.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using SQLitePCL;

namespace SqlServerStandIn
{
    sealed partial class Session
    {
        static string Q(string n) => Lexer.Quote(n);
        static bool Eq(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);
        static string U(List<Token> t, int i) => i < t.Count && t[i].K == TK.Word ? t[i].U : "";

        void Done(int cmd = 0, long? count = null)
        {
            int st = Tok.DoneMore;
            if (count.HasValue && !noCount) st |= Tok.DoneCount;
            w.Done(procDepth > 0 ? Tok.DoneInProc : Tok.Done, st, cmd, count ?? 0);
        }

        /// <summary>Runs a T-SQL text (a batch, a procedure body or sp_executesql's statement).</summary>
        void RunText(string sql)
        {
            try
            {
                LoadFuncs();
                foreach (var s in Parser.Parse(sql)) Exec(s);
            }
            catch (Abort) { }
            catch (ReturnSignal) when (procDepth == 0) { }
            catch (TsqlError e) { Error(e); }
        }

        void Exec(Stmt s)
        {
            switch (s)
            {
                case BlockStmt b:
                    foreach (var x in b.Body) Exec(x);
                    return;
                case IfStmt f:
                    bool yes;
                    try { yes = Cond(f.Cond); }
                    catch (TsqlError e) { Error(e); throw new Abort(); }
                    catch (LiteError e) { Error(Map(e)); throw new Abort(); }
                    if (yes) Exec(f.Then);
                    else if (f.Else != null) Exec(f.Else);
                    return;
            }
            var st = (SimpleStmt)s;
            TsqlError.Last = null;
            // Any error here ends the rest of the batch, while SQL Server ends only the failing
            // statement for many errors and goes on with the next one.
            try { Simple(st); }
            catch (TsqlError e) { Error(e); throw new Abort(); }
            catch (LiteError e) { Error(Map(e)); throw new Abort(); }
        }

        bool Cond(List<Token> c)
        {
            Refresh(c);
            var v = Lite.Scalar(Conn, "SELECT CASE WHEN " + new Rw(ctx).Run(c) + " THEN 1 ELSE 0 END", prms);
            return v is long l && l == 1;
        }

        object Eval(List<Token> t, int s, int e)
        {
            Refresh(t);
            return Lite.Scalar(Conn, "SELECT " + new Rw(ctx).Run(t, s, e), prms);
        }

        /// <summary>A name or value given as a name, a string or a parameter (RESTORE DATABASE @dbName ...).</summary>
        string NameOf(Token k)
        {
            if (k.K == TK.Var) return prms.TryGetValue(k.Text, out var v) ? Convert.ToString(v, CultureInfo.InvariantCulture) : throw new TsqlError(137, "Must declare the scalar variable \"" + k.Text + "\".", 15, 2);
            return k.Text;
        }

        static (string name, int next) ObjName(List<Token> t, int i)
        {
            if (i >= t.Count || !t[i].IsName) throw new TsqlError(102, "Incorrect syntax near '" + (i < t.Count ? t[i].Text : "end of statement") + "'.", 15);
            string n = t[i].Text;
            i++;
            while (i < t.Count && t[i].IsOp("."))
            {
                i++;
                if (i < t.Count && t[i].IsOp(".")) continue;
                if (i < t.Count && t[i].IsName) { n = t[i].Text; i++; }
            }
            return (n, i);
        }

        void Simple(SimpleStmt s)
        {
            var t = s.T;
            switch (U(t, 0))
            {
                case "BEGIN":
                    if (U(t, 1) == "TRAN" || U(t, 1) == "TRANSACTION") { BeginTran(); Done(); return; }
                    break;
                case "COMMIT": Commit(); Done(); return;
                case "ROLLBACK":
                    {
                        // A name after ROLLBACK is always taken as a savepoint. SQL Server also
                        // accepts the outermost transaction's name and then rolls back the whole
                        // transaction, but BEGIN TRAN here keeps no name, so such a ROLLBACK fails
                        // in SQLite.
                        int k = U(t, 1) == "TRAN" || U(t, 1) == "TRANSACTION" || U(t, 1) == "WORK" ? 2 : 1;
                        if (k < t.Count && t[k].IsName && ctx.TranCount > 0) Lite.Exec(Conn, "ROLLBACK TO " + Q(t[k].Text));
                        else Rollback();
                        Done();
                        return;
                    }
                case "SAVE":
                    if (ctx.TranCount == 0) throw new TsqlError(628, "Cannot issue SAVE TRANSACTION when there is no active transaction.");
                    Lite.Exec(Conn, "SAVEPOINT " + Q(t[t.Count - 1].Text));
                    Done();
                    return;
                case "USE":
                    if (t.Count < 2) break;
                    SwitchDb(NameOf(t[1]), true);
                    Done();
                    return;
                case "SET":
                    // Only SET NOCOUNT takes effect. Every other SET option is accepted and
                    // ignored, unlike SQL Server, which applies it, and SET @variable raises an
                    // error.
                    if (U(t, 1) == "NOCOUNT") noCount = U(t, 2) == "ON";
                    else if (t.Count > 1 && t[1].K == TK.Var) throw new TsqlError(50000, "Variables are not supported by this stand-in.");
                    Done();
                    return;
                case "PRINT":
                    Info(0, Convert.ToString(Eval(t, 1, t.Count), CultureInfo.InvariantCulture));
                    Done();
                    return;
                case "DECLARE":
                case "WHILE":
                case "MERGE":
                case "WAITFOR":
                case "GOTO":
                    // SQL Server runs these statements, but this stub raises error 50000 for each
                    // of them.
                    throw new TsqlError(50000, t[0].Text.ToUpperInvariant() + " is not supported by this stand-in.");
                case "RAISERROR":
                case "THROW":
                    {
                        // Both statements always raise error 50000 with the first argument as its
                        // text. SQL Server uses the number given to THROW, and RAISERROR's
                        // severity and format arguments, where a severity of 10 or less only sends
                        // a message. So THROW 51000, 'text', 1 evaluates token 1 here and gives
                        // the text '51000'.
                        int k = t.Count > 1 && t[1].IsOp("(") ? 2 : 1;
                        var msg = k < t.Count ? Convert.ToString(Eval(t, k, k + 1), CultureInfo.InvariantCulture) : "";
                        throw new TsqlError(50000, msg);
                    }
                case "RETURN":
                    throw new ReturnSignal(t.Count > 1 ? Convert.ToInt32(Eval(t, 1, t.Count) ?? 0L, CultureInfo.InvariantCulture) : 0);
                case "EXEC":
                case "EXECUTE": ExecStmt(t); return;
                case "CREATE": Create(s); return;
                case "ALTER": Alter(s); return;
                case "DROP": Drop(t); return;
                case "TRUNCATE": Truncate(t); return;
                case "BACKUP": Backup(t); return;
                case "RESTORE": Restore(t); return;
                case "DBCC": Dbcc(t); return;
                case "KILL": Kill(t); return;
                case "GRANT":
                case "REVOKE":
                case "DENY":
                    // one login holds every right here
                    Done();
                    return;
            }
            RunSql(t);
        }

        // ---- queries and changes ----

        void RunSql(List<Token> t)
        {
            string kind = U(t, 0);
            if (kind == "WITH")
            {
                int d = 0;
                for (int k = 1; k < t.Count; k++)
                {
                    if (t[k].IsOp("(")) d++;
                    else if (t[k].IsOp(")")) d--;
                    else if (d == 0 && (t[k].Is("SELECT") || t[k].Is("INSERT") || t[k].Is("UPDATE") || t[k].Is("DELETE"))) { kind = t[k].U; break; }
                }
            }
            if (U(t, 0) == "INSERT" && t.Count > 1 && !t[1].Is("INTO"))
                t = t.Take(1).Concat(new[] { new Token { K = TK.Word, Text = "INTO" } }).Concat(t.Skip(1)).ToList();
            if (U(t, 0) == "DELETE" && t.Count > 1 && !t[1].Is("FROM"))
                t = t.Take(1).Concat(new[] { new Token { K = TK.Word, Text = "FROM" } }).Concat(t.Skip(1)).ToList();
            Refresh(t);
            string sql = new Rw(ctx).Run(t);
            var res = Lite.Run(Conn, sql, prms);
            if (res.Names != null)
            {
                Send(res, Rw.Items(t, ctx));
                ctx.RowCount = res.Rows.Count;
                Done(Tok.CmdSelect, res.Rows.Count);
                return;
            }
            switch (kind)
            {
                case "INSERT":
                    ctx.RowCount = res.Changes;
                    CaptureIdentity(t, res.Changes);
                    Done(Tok.CmdInsert, res.Changes);
                    break;
                case "UPDATE": ctx.RowCount = res.Changes; Done(Tok.CmdUpdate, res.Changes); break;
                case "DELETE": ctx.RowCount = res.Changes; Done(Tok.CmdDelete, res.Changes); break;
                default: Done(); break;
            }
        }

        /// <summary>Writes a result set: the declared type of each column, else the type its expression
        /// names, else the type its values show.</summary>
        void Send(LiteResult res, List<Item> items)
        {
            int n = res.Names.Length;
            var names = new string[n];
            var types = new TType[n];
            if (items != null && items.Count != n) items = null;
            for (int c = 0; c < n; c++)
            {
                var ty = res.Decl[c] != null ? TType.Parse(res.Decl[c]) : null;
                names[c] = res.Names[c];
                if (items != null)
                {
                    ty ??= items[c].Hint;
                    if (!items[c].Named) names[c] = "";
                }
                ty ??= TType.Infer(res.Rows, c);
                types[c] = ty;
            }
            var rows = new List<object[]>(res.Rows.Count);
            foreach (var r in res.Rows)
            {
                var v = new object[n];
                for (int c = 0; c < n; c++) v[c] = types[c].Clr(r[c]);
                rows.Add(v);
            }
            for (int c = 0; c < n; c++)
            {
                var ty = types[c];
                if ((ty.F != Fam.Text && ty.F != Fam.Bin) || ty.IsMax) continue;
                int max = 0;
                foreach (var r in rows)
                    if (r[c] != null) max = Math.Max(max, r[c] is string s ? s.Length : ((byte[])r[c]).Length);
                if (max > ty.Len) types[c] = TType.Parse(ty.Name + "(max)");
            }
            Table(names, types, rows);
        }

        void Table(IList<string> names, IList<TType> types, List<object[]> rows)
        {
            w.ColMetadata(names, types);
            foreach (var r in rows)
            {
                w.U8(Tok.Row);
                for (int c = 0; c < names.Count; c++) w.Value(types[c], r[c]);
            }
        }

        void CaptureIdentity(List<Token> t, int changes)
        {
            if (changes <= 0) return;
            int i = t[1].Is("INTO") ? 2 : 1;
            var (name, _) = ObjName(t, i);
            if (!(Lite.Scalar(Conn, "SELECT col FROM __tds_identity WHERE tbl = @t", Lite.P("@t", name)) is string col)) return;
            var v = Lite.Scalar(Conn, "SELECT " + Q(col) + " FROM " + Q(name) + " WHERE rowid = last_insert_rowid()");
            if (v != null) ctx.ScopeIdentity = ctx.Identity = v;
        }

        /// <summary>Fills the catalog tables that list databases and sessions when a statement reads them.</summary>
        void Refresh(List<Token> t)
        {
            bool dbs = t.Any(x => x.IsName && (Eq(x.Text, "sysdatabases") || Eq(x.Text, "databases")));
            bool procs = t.Any(x => x.IsName && Eq(x.Text, "sysprocesses"));
            if (!dbs && !procs) return;
            var list = srv.Databases();
            if (dbs)
            {
                Lite.Exec(Conn, "DELETE FROM temp.sysdatabases; DELETE FROM temp.__sys_databases;");
                foreach (var d in list)
                {
                    var p = Lite.P("@n", d.Name, "@id", d.Id, "@cr", File.GetCreationTime(d.Path), "@f", d.Path);
                    // Every database gets fixed status, compatibility level 110 and collation
                    // values instead of its own settings.
                    Lite.Exec(Conn, "INSERT INTO temp.sysdatabases (name, dbid, sid, mode, status, status2, crdate, reserved, category, cmptlevel, filename, version) "
                        + "VALUES (@n, @id, X'01', 0, 65536, 1090519040, @cr, '1900-01-01 00:00:00.000', 0, 110, @f, 706)", p);
                    Lite.Exec(Conn, "INSERT INTO temp.__sys_databases VALUES (@n, @id, @cr, 110, 'Chinese_PRC_CI_AS', 0, 'ONLINE', 'SIMPLE')", p);
                }
            }
            if (procs)
            {
                Lite.Exec(Conn, "DELETE FROM temp.sysprocesses");
                foreach (var s in srv.Sessions())
                {
                    int dbid = list.FirstOrDefault(d => Eq(d.Name, s.Db)).Id;
                    Lite.Exec(Conn, "INSERT INTO temp.sysprocesses VALUES (@s, 0, 0, @d, 1, @lt, @lt, @st, @h, @a, @l, @c)",
                        Lite.P("@s", s.Spid, "@d", dbid, "@lt", s.LoginTime, "@st", s == this || s.Busy ? "runnable" : "sleeping",
                            "@h", s.Host, "@a", s.App, "@l", s.ctx.Login, "@c", s == this || s.Busy ? "SELECT" : "AWAITING COMMAND"));
                }
            }
        }

        // ---- EXEC and procedures ----

        void ExecStmt(List<Token> t)
        {
            int i = 1;
            if (i < t.Count && t[i].IsOp("("))
            {
                int c = Lexer.Match(t, i);
                var text = Convert.ToString(Eval(t, i + 1, c), CultureInfo.InvariantCulture);
                RunNested(text, prms);
                return;
            }
            if (i + 1 < t.Count && t[i].K == TK.Var && t[i + 1].IsOp("=")) i += 2;
            string name;
            if (i < t.Count && t[i].K == TK.Str) { name = Lite.ObjName(t[i].Text); i++; }
            else (name, i) = ObjName(t, i);
            var args = new List<Arg>();
            foreach (var (a, b0) in Lexer.Split(t, i, t.Count))
            {
                int b = b0;
                if (b <= a) continue;
                var arg = new Arg();
                if (t[b - 1].Is("OUTPUT") || t[b - 1].Is("OUT")) { arg.Output = true; b--; }
                int vs = a;
                if (b - a >= 3 && t[a].K == TK.Var && t[a + 1].IsOp("=")) { arg.Name = t[a].Text; vs = a + 2; }
                if (b - vs == 1 && t[vs].Is("DEFAULT")) arg.IsDefault = true;
                else arg.Value = Eval(t, vs, b);
                args.Add(arg);
            }
            int status = 0;
            procDepth++;
            try { status = Call(name, args); }
            catch (ReturnSignal r) { status = r.Value; }
            finally { procDepth--; }
            w.U8(Tok.ReturnStatus);
            w.I32(status);
            w.Done(procDepth > 0 ? Tok.DoneInProc : Tok.DoneProc, Tok.DoneMore, 0, 0);
        }

        void RunNested(string sql, Dictionary<string, object> p)
        {
            var saved = prms;
            prms = p;
            try
            {
                LoadFuncs();
                foreach (var s in Parser.Parse(sql)) Exec(s);
            }
            finally { prms = saved; }
        }

        /// <summary>Runs a procedure (sp_executesql, sp_spaceused or one made by CREATE PROCEDURE); returns its status.</summary>
        int Call(string name, List<Arg> args)
        {
            switch (name.ToLowerInvariant())
            {
                case "sp_executesql":
                    {
                        var p = NewParams();
                        // The declarations in the second argument are not read, so values keep
                        // their own types, and values without a name are dropped. SQL Server
                        // converts each value to its declared type and also takes values by
                        // position.
                        foreach (var a in args.Skip(2))
                            if (!string.IsNullOrEmpty(a.Name)) p[a.Name.StartsWith("@") ? a.Name : "@" + a.Name] = a.Value;
                        RunNested(args.Count > 0 ? Convert.ToString(args[0].Value, CultureInfo.InvariantCulture) : "", p);
                        return 0;
                    }
                case "sp_spaceused":
                    SpaceUsed(args);
                    return 0;
            }
            var r = Lite.Run(Conn, "SELECT params, body FROM __tds_routines WHERE name = @n AND kind = 'P'", Lite.P("@n", name));
            if (r.Rows.Count == 0) throw new TsqlError(2812, "Could not find stored procedure '" + name + "'.");
            var decl = ProcParams((string)r.Rows[0][0]);
            var p2 = NewParams();
            int pos = 0;
            // An argument's Output flag is not read, so a procedure's OUTPUT parameters never
            // reach the caller's variables, unlike SQL Server.
            foreach (var a in args)
            {
                if (a.Name == null || a.Name.Length == 0)
                {
                    if (pos >= decl.Count) throw new TsqlError(8144, "Procedure or function " + name + " has too many arguments specified.");
                    var d = decl[pos++];
                    p2[d.Name] = a.IsDefault ? d.Default() : d.Type.Clr(Lite.Scalar(Conn, "SELECT @v", Lite.P("@v", a.Value)));
                }
                else
                {
                    var d = decl.FirstOrDefault(x => Eq(x.Name, a.Name.StartsWith("@") ? a.Name : "@" + a.Name));
                    if (d == null) throw new TsqlError(8145, a.Name + " is not a parameter for procedure " + name + ".");
                    p2[d.Name] = a.IsDefault ? d.Default() : d.Type.Clr(Lite.Scalar(Conn, "SELECT @v", Lite.P("@v", a.Value)));
                }
            }
            foreach (var d in decl)
                if (!p2.ContainsKey(d.Name))
                {
                    if (!d.HasDefault) throw new TsqlError(201, "Procedure or function '" + name + "' expects parameter '" + d.Name + "', which was not supplied.");
                    p2[d.Name] = d.Default();
                }
            bool savedNoCount = noCount;
            string savedProc = procName;
            procName = name;
            try { RunNested((string)r.Rows[0][1], p2); }
            catch (ReturnSignal rs) { return rs.Value; }
            finally { noCount = savedNoCount; procName = savedProc; }
            return 0;
        }

        sealed class ProcParam
        {
            public string Name;
            public TType Type;
            public bool HasDefault;
            public Func<object> Default;
        }

        List<ProcParam> ProcParams(string text)
        {
            var t = Lexer.Lex(text ?? "");
            int s = 0, e = t.Count;
            if (e > 0 && t[0].IsOp("(") && Lexer.Match(t, 0) == e - 1) { s = 1; e--; }
            var r = new List<ProcParam>();
            foreach (var (a, b0) in Lexer.Split(t, s, e))
            {
                int b = b0;
                if (b <= a) continue;
                while (b > a && (t[b - 1].Is("OUTPUT") || t[b - 1].Is("OUT") || t[b - 1].Is("READONLY"))) b--;
                var p = new ProcParam { Name = t[a].Text };
                int eq = -1;
                for (int k = a + 1; k < b; k++) if (t[k].IsOp("=")) { eq = k; break; }
                int te = eq < 0 ? b : eq;
                int ts = a + 1;
                if (ts < te && t[ts].Is("AS")) ts++;
                p.Type = TType.Parse(Rw.TypeText(t, ts, te)) ?? TType.Parse("sql_variant");
                if (eq >= 0)
                {
                    p.HasDefault = true;
                    int es = eq + 1, ee = b;
                    var ty = p.Type;
                    p.Default = () => ty.Clr(Lite.Scalar(Conn, "SELECT " + new Rw(ctx).Run(t, es, ee)));
                }
                else p.Default = () => null;
                r.Add(p);
            }
            return r;
        }

        void SpaceUsed(List<Arg> args)
        {
            // Only the whole-database form works here, while SQL Server also reports a single
            // table when given its name.
            if (args.Count > 0 && args[0].Value != null)
                throw new TsqlError(50000, "sp_spaceused for one object is not supported by this stand-in.");
            long pageSize = (long)Lite.Scalar(Conn, "PRAGMA page_size");
            long pages = (long)Lite.Scalar(Conn, "PRAGMA page_count");
            long free = (long)Lite.Scalar(Conn, "PRAGMA freelist_count");
            string path = srv.PathOf(ctx.Db);
            long wal = path != null && File.Exists(path + "-wal") ? new FileInfo(path + "-wal").Length : 0;
            var inv = CultureInfo.InvariantCulture;
            string Mb(long bytes) => (bytes / 1048576.0).ToString("0.00", inv) + " MB";
            string Kb(long bytes) => (bytes / 1024).ToString(inv) + " KB";
            var v18 = TType.Parse("varchar(18)");
            Table(new[] { "database_name", "database_size", "unallocated space" }, new[] { TType.SysName, v18, v18 },
                new List<object[]> { new object[] { ctx.Db, Mb(pages * pageSize + wal), Mb(free * pageSize) } });
            Done(Tok.CmdSelect, 1);
            // Here data always equals reserved, and index_size and unused are always 0 KB, while
            // SQL Server reports each part of the allocated space separately.
            long used = (pages - free) * pageSize;
            Table(new[] { "reserved", "data", "index_size", "unused" }, new[] { v18, v18, v18, v18 },
                new List<object[]> { new object[] { Kb(used), Kb(used), Kb(0), Kb(0) } });
            Done(Tok.CmdSelect, 1);
        }
    }
}
