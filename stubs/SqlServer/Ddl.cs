// Part of the SQL Server stand-in (stubs/SqlServer): the statements that change the schema (tables
// with IDENTITY and rowversion columns, indexes, views, constant scalar functions, procedures) and
// the database work done for real on the files: CREATE/DROP DATABASE, BACKUP, RESTORE,
// DBCC SHRINKDATABASE, KILL.
using System;
using System.Collections.Generic;
using System.Diagnostics;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Text;
using Microsoft.Data.Sqlite;

namespace SqlServerStandIn
{
    sealed partial class Session
    {
        /// <summary>Runs several SQLite steps as one (inside or outside a transaction).</summary>
        void Atomic(Action a)
        {
            Lite.Exec(Conn, "SAVEPOINT __tds_ddl");
            try
            {
                a();
                Lite.Exec(Conn, "RELEASE __tds_ddl");
            }
            catch
            {
                try { Lite.Exec(Conn, "ROLLBACK TO __tds_ddl; RELEASE __tds_ddl;"); } catch { }
                throw;
            }
        }

        static TsqlError Unsupported(string what) => new TsqlError(50000, what + " is not supported by this stand-in.");

        bool TableExists(string name) =>
            Lite.Scalar(Conn, "SELECT 1 FROM sqlite_master WHERE type = 'table' AND name = @n COLLATE NOCASE", Lite.P("@n", name)) != null;

        void Create(SimpleStmt s)
        {
            var t = s.T;
            int i = 1;
            bool orAlter = false;
            if (U(t, 1) == "OR" && U(t, 2) == "ALTER") { orAlter = true; i = 3; }
            switch (U(t, i))
            {
                case "TABLE": CreateTable(t, i + 1); break;
                case "UNIQUE":
                case "CLUSTERED":
                case "NONCLUSTERED":
                case "INDEX": CreateIndex(t, i); break;
                case "VIEW": CreateView(s, i + 1, orAlter, false); break;
                case "FUNCTION": Routine(s, i + 1, "FN", orAlter, false); break;
                case "PROC":
                case "PROCEDURE": Routine(s, i + 1, "P", orAlter, false); break;
                case "DATABASE": CreateDatabase(t, i + 1); break;
                default: throw Unsupported("CREATE " + (i < t.Count ? t[i].Text.ToUpperInvariant() : ""));
            }
            Done();
        }

        void Alter(SimpleStmt s)
        {
            var t = s.T;
            switch (U(t, 1))
            {
                case "TABLE": AlterTable(t); break;
                case "VIEW": CreateView(s, 2, true, true); break;
                case "FUNCTION": Routine(s, 2, "FN", true, true); break;
                case "PROC":
                case "PROCEDURE": Routine(s, 2, "P", true, true); break;
                // SET options (AUTO_CLOSE, RECOVERY, TORN_PAGE_DETECTION) have nothing to set in a SQLite file
                case "DATABASE":
                    if (srv.PathOf(NameOf(t[2])) == null) throw new TsqlError(5011, "User does not have permission to alter database '" + NameOf(t[2]) + "', the database does not exist, or the database is not in a state that allows access checks.", 14);
                    break;
                default: throw Unsupported("ALTER " + (t.Count > 1 ? t[1].Text.ToUpperInvariant() : ""));
            }
            Done();
        }

        // ---- tables ----

        sealed class ColDef
        {
            public string Name, Collate, PkName, UqName;
            public TType Type;
            public bool NotNull, Ident, Pk, Unique;
            public long Seed = 1, Incr = 1;
            public string Default, Computed;
            public readonly List<string> Cons = new List<string>();

            /// <summary>
            /// Text compares case-sensitively (SQLite BINARY) only when the collation name holds
            /// _CS or _BIN. Every other collation becomes NOCASE, which folds only ASCII letters.
            /// The accent, kana and width sensitivity that SQL Server collations carry is not kept.
            /// </summary>
            string CollateSql => Type != null && (Type.F == Fam.Text || Type.F == Fam.Guid)
                ? " COLLATE " + (Collate != null && (Collate.IndexOf("_CS", StringComparison.OrdinalIgnoreCase) >= 0 || Collate.IndexOf("_BIN", StringComparison.OrdinalIgnoreCase) >= 0) ? "BINARY" : "NOCASE")
                : "";

            public string Plain => Computed != null ? Q(Name) + " AS (" + Computed + ")" : Q(Name) + " " + Type.Decl + CollateSql;

            public string Full(bool keys)
            {
                if (Computed != null) return Plain;
                var sb = new StringBuilder(Q(Name) + " " + Type.Decl);
                if (NotNull && !Ident && Type.F != Fam.Stamp) sb.Append(" NOT NULL");
                sb.Append(CollateSql);
                // Unlike SQL Server, SQLite lets a UNIQUE column hold several NULLs. It also lets
                // a PRIMARY KEY column other than an INTEGER PRIMARY KEY hold NULL unless NOT NULL
                // was also written.
                if (keys && Pk) sb.Append(PkName != null ? " CONSTRAINT " + Q(PkName) : "").Append(" PRIMARY KEY");
                if (keys && Unique) sb.Append(UqName != null ? " CONSTRAINT " + Q(UqName) : "").Append(" UNIQUE");
                foreach (var c in Cons) sb.Append(' ').Append(c);
                return sb.ToString();
            }
        }

        /// <summary>Skips CLUSTERED, NONCLUSTERED, ASC/DESC, WITH (index options), ON filegroup and NOT FOR REPLICATION.</summary>
        static int SkipIndexOptions(List<Token> t, int j, int e)
        {
            while (j < e)
            {
                if (t[j].Is("CLUSTERED") || t[j].Is("NONCLUSTERED") || t[j].Is("ASC") || t[j].Is("DESC")) j++;
                else if (t[j].Is("WITH") && j + 1 < e && t[j + 1].IsOp("(")) j = Lexer.Match(t, j + 1) + 1;
                else if (t[j].Is("ON") && j + 1 < e && t[j + 1].IsName && !t[j + 1].Is("DELETE") && !t[j + 1].Is("UPDATE")) j += 2;
                else if (t[j].Is("NOT") && j + 2 < e && t[j + 1].Is("FOR") && t[j + 2].Is("REPLICATION")) j += 3;
                else break;
            }
            return j;
        }

        ColDef Column(List<Token> t, int s, int e)
        {
            var c = new ColDef { Name = t[s].Text };
            int j = s + 1;
            if (j < e && t[j].Is("AS"))
            {
                // PERSISTED and a trailing NULL or NOT NULL are dropped, so each computed column
                // becomes a SQLite virtual column worked out on read. SQL Server stores a
                // PERSISTED column and can enforce NOT NULL on it.
                int ce = e;
                while (ce > j + 1 && (t[ce - 1].Is("PERSISTED") || t[ce - 1].Is("NULL") || t[ce - 1].Is("NOT"))) ce--;
                c.Computed = new Rw(ctx).Run(t, j + 1, ce);
                return c;
            }
            int ts = j;
            if (j < e && t[j].IsName) j++;
            while (j < e && (t[j].Is("PRECISION") || t[j].Is("VARYING"))) j++;
            if (j < e && t[j].IsOp("(")) j = Lexer.Match(t, j) + 1;
            c.Type = TType.Parse(Rw.TypeText(t, ts, j)) ?? throw new TsqlError(173, "The definition for column '" + c.Name + "' must include a data type.", 15);
            string pending = null;
            string Named(string clause) { var r = pending != null ? "CONSTRAINT " + Q(pending) + " " + clause : clause; pending = null; return r; }
            while (j < e)
            {
                // ROWGUIDCOL, SPARSE and FILESTREAM are accepted and then ignored in the branches
                // below. In SQL Server they mark the row GUID column, change how NULLs are stored,
                // or keep the data in the file system.
                var k = t[j];
                if (k.Is("IDENTITY"))
                {
                    c.Ident = true;
                    j++;
                    if (j < e && t[j].IsOp("("))
                    {
                        int cl = Lexer.Match(t, j);
                        var a = Lexer.Split(t, j + 1, cl);
                        if (a.Count == 2)
                        {
                            c.Seed = Convert.ToInt64(Eval(t, a[0].s, a[0].e), CultureInfo.InvariantCulture);
                            c.Incr = Convert.ToInt64(Eval(t, a[1].s, a[1].e), CultureInfo.InvariantCulture);
                        }
                        j = cl + 1;
                    }
                }
                else if (k.Is("NOT") && j + 1 < e && t[j + 1].Is("FOR")) j += 3;
                else if (k.Is("NOT") && j + 1 < e && t[j + 1].Is("NULL")) { c.NotNull = true; j += 2; }
                else if (k.Is("NULL") || k.Is("ROWGUIDCOL") || k.Is("SPARSE") || k.Is("FILESTREAM")) j++;
                else if (k.Is("COLLATE")) { c.Collate = j + 1 < e ? t[j + 1].Text : null; j += 2; }
                else if (k.Is("CONSTRAINT")) { pending = t[j + 1].Text; j += 2; }
                else if (k.Is("DEFAULT"))
                {
                    j++;
                    int ds = j;
                    if (j < e && t[j].IsOp("(")) j = Lexer.Match(t, j) + 1;
                    else if (j + 1 < e && t[j].IsName && t[j + 1].IsOp("(")) j = Lexer.Match(t, j + 1) + 1;
                    else if (j < e && (t[j].IsOp("-") || t[j].IsOp("+"))) j += 2;
                    else j++;
                    c.Default = new Rw(ctx).Run(t, ds, j);
                    c.Cons.Add(Named("DEFAULT (" + c.Default + ")"));
                }
                else if (k.Is("PRIMARY") || k.Is("UNIQUE"))
                {
                    if (k.Is("PRIMARY")) { c.Pk = true; c.PkName = pending; j += 2; }
                    else { c.Unique = true; c.UqName = pending; j++; }
                    pending = null;
                    j = SkipIndexOptions(t, j, e);
                }
                else if (k.Is("CHECK"))
                {
                    j++;
                    j = SkipIndexOptions(t, j, e);
                    int cl = Lexer.Match(t, j);
                    c.Cons.Add(Named("CHECK (" + new Rw(ctx).Run(t, j + 1, cl) + ")"));
                    j = cl + 1;
                }
                else if (k.Is("FOREIGN")) j += 2;
                else if (k.Is("REFERENCES"))
                {
                    int rs = j;
                    j = ObjName(t, j + 1).next;
                    if (j < e && t[j].IsOp("(")) j = Lexer.Match(t, j) + 1;
                    while (j + 1 < e && t[j].Is("ON") && (t[j + 1].Is("DELETE") || t[j + 1].Is("UPDATE")))
                    {
                        j += 2;
                        if (j < e && (t[j].Is("NO") || t[j].Is("SET"))) j += 2; else j++;
                    }
                    c.Cons.Add(Named(new Rw(ctx).Run(t, rs, j)));
                    j = SkipIndexOptions(t, j, e);
                }
                else throw new TsqlError(102, "Incorrect syntax near '" + k.Text + "'.", 15);
            }
            return c;
        }

        /// <summary>A table constraint (PRIMARY KEY, UNIQUE, FOREIGN KEY, CHECK) as SQLite text.</summary>
        string TableConstraint(List<Token> t, int s, int e)
        {
            var keep = new List<Token>();
            int j = s;
            while (j < e)
            {
                int n = SkipIndexOptions(t, j, e);
                if (n != j) { j = n; continue; }
                keep.Add(t[j]);
                j++;
            }
            return new Rw(ctx).Run(keep);
        }

        /// <summary>
        /// The identity counter is a row of __tds_identity, changed inside the inserting statement.
        /// Rolling back an insert therefore also rolls back the counter, and the same value is
        /// handed out again. SQL Server does not give back identity values used by a rolled-back
        /// insert.
        /// </summary>
        static string IdentityTrigger(string table, string col) =>
            "CREATE TRIGGER " + Q("__tds_id_" + table) + " AFTER INSERT ON " + Q(table) + " FOR EACH ROW BEGIN "
            + "UPDATE __tds_identity SET last = CASE WHEN NEW." + Q(col) + " IS NOT NULL THEN (CASE WHEN last IS NULL OR NEW." + Q(col) + " > last THEN NEW." + Q(col) + " ELSE last END) "
            + "WHEN last IS NULL THEN seed ELSE last + incr END WHERE tbl = " + Lexer.Lit(table) + "; "
            + "UPDATE " + Q(table) + " SET " + Q(col) + " = (SELECT last FROM __tds_identity WHERE tbl = " + Lexer.Lit(table) + ") "
            + "WHERE rowid = NEW.rowid AND NEW." + Q(col) + " IS NULL; END;";

        static string StampTriggers(string table, string col)
        {
            string body = " FOR EACH ROW BEGIN UPDATE __tds_meta SET value = value + 1 WHERE key = 'dbts'; UPDATE " + Q(table) + " SET " + Q(col)
                + " = unhex(printf('%016X', (SELECT value FROM __tds_meta WHERE key = 'dbts'))) WHERE rowid = NEW.rowid; END;";
            return "CREATE TRIGGER " + Q("__tds_rvi_" + table) + " AFTER INSERT ON " + Q(table) + body
                + "CREATE TRIGGER " + Q("__tds_rvu_" + table) + " AFTER UPDATE ON " + Q(table) + body;
        }

        void CreateTable(List<Token> t, int i)
        {
            var (name, j) = ObjName(t, i);
            if (j >= t.Count || !t[j].IsOp("(")) throw new TsqlError(102, "Incorrect syntax near '" + name + "'.", 15);
            int close = Lexer.Match(t, j);
            bool temp = name.StartsWith("#");
            var defs = new List<string>();
            var indexes = new List<string>();
            ColDef ident = null;
            var stamps = new List<string>();
            foreach (var (s, e) in Lexer.Split(t, j + 1, close))
            {
                if (e <= s) continue;
                var f = t[s];
                if (f.Is("CONSTRAINT") || f.Is("PRIMARY") || f.Is("UNIQUE") || f.Is("FOREIGN") || f.Is("CHECK"))
                {
                    defs.Add(TableConstraint(t, s, e));
                    continue;
                }
                if (f.Is("INDEX"))
                {
                    int k = SkipIndexOptions(t, s + 2, e);
                    indexes.Add("CREATE INDEX " + Q(t[s + 1].Text) + " ON " + Q(name) + " (" + new Rw(ctx).Run(t, k + 1, Lexer.Match(t, k)) + ")");
                    continue;
                }
                var c = Column(t, s, e);
                if (c.Ident) ident = c;
                if (c.Type?.F == Fam.Stamp) stamps.Add(c.Name);
                defs.Add(c.Full(true));
            }
            string sql = "CREATE " + (temp ? "TEMP " : "") + "TABLE " + Q(name) + " (" + string.Join(", ", defs) + ")";
            Atomic(() =>
            {
                Lite.Exec(Conn, sql);
                foreach (var x in indexes) Lite.Exec(Conn, x);
                // Temporary tables get neither trigger, so an IDENTITY or rowversion column of a #
                // table is left NULL on insert here. SQL Server fills both.
                if (temp) return;
                if (ident != null)
                {
                    Lite.Exec(Conn, "INSERT OR REPLACE INTO __tds_identity (tbl, col, seed, incr, last) VALUES (@t, @c, @s, @i, NULL)",
                        Lite.P("@t", name, "@c", ident.Name, "@s", ident.Seed, "@i", ident.Incr));
                    Lite.Exec(Conn, IdentityTrigger(name, ident.Name));
                }
                // Only the first rowversion column gets triggers; a second one is kept without
                // them. SQL Server rejects a table with more than one timestamp column.
                if (stamps.Count > 0) Lite.Exec(Conn, StampTriggers(name, stamps[0]));
            });
        }

        void CreateIndex(List<Token> t, int i)
        {
            bool unique = false;
            // CLUSTERED is read and dropped. A SQLite index never orders the table's stored rows,
            // as a SQL Server clustered index does.
            while (i < t.Count && (t[i].Is("UNIQUE") || t[i].Is("CLUSTERED") || t[i].Is("NONCLUSTERED"))) { unique |= t[i].Is("UNIQUE"); i++; }
            if (!t[i].Is("INDEX")) throw new TsqlError(102, "Incorrect syntax near '" + t[i].Text + "'.", 15);
            string name = t[i + 1].Text;
            if (!t[i + 2].Is("ON")) throw new TsqlError(102, "Incorrect syntax near '" + name + "'.", 15);
            var (table, j) = ObjName(t, i + 3);
            int c = Lexer.Match(t, j);
            string sql = "CREATE " + (unique ? "UNIQUE " : "") + "INDEX " + Q(name) + " ON " + Q(table) + " (" + new Rw(ctx).Run(t, j + 1, c) + ")";
            j = c + 1;
            // INCLUDE columns are skipped, so the index holds only its key columns. Options after
            // them are not read.
            if (j < t.Count && t[j].Is("INCLUDE")) j = Lexer.Match(t, j + 1) + 1;
            if (j < t.Count && t[j].Is("WHERE"))
            {
                int ws = j + 1, we = ws;
                while (we < t.Count && SkipIndexOptions(t, we, t.Count) == we) we++;
                sql += " WHERE " + new Rw(ctx).Run(t, ws, we);
            }
            Lite.Exec(Conn, sql);
        }

        void CreateView(SimpleStmt s, int i, bool replace, bool mustExist)
        {
            var t = s.T;
            var (name, j) = ObjName(t, i);
            string cols = "";
            if (j < t.Count && t[j].IsOp("("))
            {
                int c = Lexer.Match(t, j);
                cols = " (" + string.Join(", ", t.Skip(j + 1).Take(c - j - 1).Where(x => x.IsName).Select(x => Q(x.Text))) + ")";
                j = c + 1;
            }
            while (j < t.Count && !t[j].Is("AS")) j++;
            int e = t.Count;
            // Anything between the view name and AS, such as WITH SCHEMABINDING, is passed over
            // above, and WITH CHECK OPTION is cut off here. Neither has any effect, and rows are
            // never checked against the view's filter.
            if (e - 3 > j && t[e - 3].Is("WITH") && t[e - 2].Is("CHECK") && t[e - 1].Is("OPTION")) e -= 3;
            string body = new Rw(ctx).Run(t, j + 1, e);
            bool exists = Lite.Scalar(Conn, "SELECT 1 FROM sqlite_master WHERE type = 'view' AND name = @n COLLATE NOCASE", Lite.P("@n", name)) != null;
            if (mustExist && !exists) throw new TsqlError(208, "Invalid object name '" + name + "'.");
            Atomic(() =>
            {
                if (replace && exists) Lite.Exec(Conn, "DROP VIEW " + Q(name));
                Lite.Exec(Conn, "CREATE VIEW " + Q(name) + cols + " AS " + body);
            });
        }

        /// <summary>CREATE/ALTER FUNCTION (the form that returns a constant) and PROCEDURE: kept in the
        /// database's __tds_routines table, where calls find them.</summary>
        void Routine(SimpleStmt s, int i, string kind, bool replace, bool mustExist)
        {
            var t = s.T;
            var (name, j) = ObjName(t, i);
            var old = Lite.Scalar(Conn, "SELECT kind FROM __tds_routines WHERE name = @n", Lite.P("@n", name)) as string;
            if (old == null && mustExist) throw new TsqlError(208, "Invalid object name '" + name + "'.");
            if (old != null && !replace) throw new TsqlError(2714, "There is already an object named '" + name + "' in the database.");
            if (old == null && TableExists(name)) throw new TsqlError(2714, "There is already an object named '" + name + "' in the database.");
            string Text(int a, int b) => a >= b ? "" : s.Src.Substring(t[a].Pos, t[b - 1].End - t[a].Pos);
            string returns = null, pars, body;
            if (kind == "FN")
            {
                if (j >= t.Count || !t[j].IsOp("(")) throw new TsqlError(102, "Incorrect syntax near '" + name + "'.", 15);
                int c = Lexer.Match(t, j);
                if (c != j + 1) throw Unsupported("A function with parameters");
                j = c + 1;
                if (!t[j].Is("RETURNS")) throw new TsqlError(102, "Incorrect syntax near '" + t[j].Text + "'.", 15);
                int ts = ++j;
                if (j < t.Count && t[j].IsName) j++;
                if (j < t.Count && t[j].IsOp("(")) j = Lexer.Match(t, j) + 1;
                returns = Rw.TypeText(t, ts, j);
                if (TType.Parse(returns) == null || t[ts].Is("TABLE")) throw Unsupported("A function that returns a table");
                while (j < t.Count && !t[j].Is("AS") && !t[j].Is("BEGIN")) j++;
                if (j < t.Count && t[j].Is("AS")) j++;
                int e = t.Count;
                while (e > j && t[e - 1].IsOp(";")) e--;
                if (!(j < t.Count && t[j].Is("BEGIN") && t[j + 1].Is("RETURN") && e - 1 > j + 1 && t[e - 1].Is("END")))
                    throw Unsupported("A function body other than BEGIN RETURN <constant> END");
                int xs = j + 2, xe = e - 1;
                while (xe > xs && t[xe - 1].IsOp(";")) xe--;
                try { Lite.Scalar(Conn, "SELECT (" + new Rw(ctx).Run(t, xs, xe) + ")"); }
                catch (LiteError) { throw Unsupported("A function that returns other than a constant"); }
                pars = "";
                body = Text(xs, xe);
            }
            else
            {
                int d = 0, asAt = -1, withAt = -1;
                for (int k = j; k < t.Count; k++)
                {
                    if (t[k].IsOp("(")) d++;
                    else if (t[k].IsOp(")")) d--;
                    else if (d == 0 && t[k].Is("WITH") && withAt < 0) withAt = k;
                    // "@p AS int" in the parameters and EXECUTE AS in the options start no body
                    else if (d == 0 && t[k].Is("AS") && !t[k - 1].Is("EXECUTE") && t[k - 1].K != TK.Var) { asAt = k; break; }
                }
                if (asAt < 0) throw new TsqlError(102, "Incorrect syntax near '" + name + "'.", 15);
                pars = Text(j, withAt >= 0 ? withAt : asAt);
                body = Text(asAt + 1, t.Count);
            }
            Lite.Exec(Conn, "INSERT OR REPLACE INTO __tds_routines (name, kind, returns, params, body, created) VALUES (@n, @k, @r, @p, @b, @c)",
                Lite.P("@n", name, "@k", kind, "@r", returns, "@p", pars, "@b", body, "@c", Dates.Text(DateTime.Now)));
            LoadFuncs();
        }

        // ---- ALTER TABLE: SQLite's own ALTER where it has one, else an edit of the table's definition ----

        void AlterTable(List<Token> t)
        {
            var (table, j) = ObjName(t, 2);
            if (!TableExists(table)) throw new TsqlError(4902, "Cannot find the object \"" + table + "\" because it does not exist or you do not have permissions.");
            if (j < t.Count && t[j].Is("WITH")) j += 2;
            // CHECK and NOCHECK CONSTRAINT return without doing anything here. SQL Server turns
            // the named constraints on or off.
            if (j < t.Count && (t[j].Is("CHECK") || t[j].Is("NOCHECK"))) return;
            if (j < t.Count && t[j].Is("ADD"))
            {
                foreach (var (s, e) in Lexer.Split(t, j + 1, t.Count))
                {
                    var f = t[s];
                    if (f.Is("CONSTRAINT") || f.Is("PRIMARY") || f.Is("UNIQUE") || f.Is("FOREIGN") || f.Is("CHECK") || f.Is("DEFAULT")) AddConstraint(table, t, s, e);
                    else AddColumn(table, t, s, e);
                }
                return;
            }
            if (j + 1 < t.Count && t[j].Is("ALTER") && t[j + 1].Is("COLUMN")) { AlterColumn(table, t, j + 2); return; }
            if (j < t.Count && t[j].Is("DROP"))
            {
                j++;
                bool column = j < t.Count && t[j].Is("COLUMN");
                if (column || (j < t.Count && t[j].Is("CONSTRAINT"))) j++;
                if (j + 1 < t.Count && t[j].Is("IF") && t[j + 1].Is("EXISTS")) j += 2;
                foreach (var (s, e) in Lexer.Split(t, j, t.Count))
                {
                    if (e <= s) continue;
                    if (column) DropColumn(table, t[s].Text);
                    else DropConstraint(table, t[s].Text);
                }
                return;
            }
            throw Unsupported("This form of ALTER TABLE");
        }

        static string ItemName(string item)
        {
            var k = Lexer.Lex(item);
            if (k.Count == 0 || !k[0].IsName) return null;
            if (k[0].K == TK.Word && (k[0].Is("CONSTRAINT") || k[0].Is("PRIMARY") || k[0].Is("UNIQUE") || k[0].Is("FOREIGN") || k[0].Is("CHECK"))) return null;
            return k[0].Text;
        }

        /// <summary>Rewrites the stored CREATE TABLE of a table (its column and constraint items), as SQLite
        /// allows for changes that leave the stored rows as they are.</summary>
        bool EditTable(string table, Func<List<string>, List<string>> edit)
        {
            var r = Lite.Run(Conn, "SELECT name, sql FROM sqlite_master WHERE type = 'table' AND name = @t COLLATE NOCASE", Lite.P("@t", table));
            if (r.Rows.Count == 0) throw new TsqlError(208, "Invalid object name '" + table + "'.");
            string real = (string)r.Rows[0][0], sql = (string)r.Rows[0][1];
            var toks = Lexer.Lex(sql);
            int open = toks.FindIndex(x => x.IsOp("(")), close = Lexer.Match(toks, open);
            var items = Lexer.Split(toks, open + 1, close).Select(p => sql.Substring(toks[p.s].Pos, toks[p.e - 1].End - toks[p.s].Pos)).ToList();
            var nu = edit(items);
            if (nu.SequenceEqual(items)) return false;
            string body = "(" + string.Join(", ", nu) + ")" + sql.Substring(toks[close].End);
            // the new definition must stand on its own before it replaces the old one
            Lite.Exec(Conn, "CREATE TEMP TABLE __tds_check " + body + "; DROP TABLE temp.__tds_check;");
            long ver = (long)Lite.Scalar(Conn, "PRAGMA schema_version");
            Lite.Exec(Conn, "PRAGMA writable_schema = ON");
            try
            {
                Lite.Exec(Conn, "UPDATE sqlite_master SET sql = @s WHERE type = 'table' AND name = @t",
                    Lite.P("@s", sql.Substring(0, toks[open].Pos) + body, "@t", real));
                Lite.Exec(Conn, "PRAGMA schema_version = " + (ver + 1).ToString(CultureInfo.InvariantCulture));
            }
            finally { Lite.Exec(Conn, "PRAGMA writable_schema = OFF"); }
            return true;
        }

        void AddColumn(string table, List<Token> t, int s, int e)
        {
            // WITH VALUES after the column's DEFAULT is not recognised by Column and ends in error
            // 102. SQL Server accepts it and fills the existing rows with the default.
            var c = Column(t, s, e);
            Atomic(() =>
            {
                long rows = (long)Lite.Scalar(Conn, "SELECT count(*) FROM " + Q(table));
                Lite.Exec(Conn, "ALTER TABLE " + Q(table) + " ADD COLUMN " + c.Plain);
                if (c.Computed != null) return;
                if (c.Default != null && c.NotNull) Lite.Exec(Conn, "UPDATE " + Q(table) + " SET " + Q(c.Name) + " = " + c.Default);
                if (c.Ident)
                {
                    Lite.Exec(Conn, "UPDATE " + Q(table) + " SET " + Q(c.Name) + " = @s + @i * (SELECT count(*) FROM " + Q(table) + " AS x WHERE x.rowid < " + Q(table) + ".rowid)",
                        Lite.P("@s", c.Seed, "@i", c.Incr));
                    Lite.Exec(Conn, "INSERT OR REPLACE INTO __tds_identity (tbl, col, seed, incr, last) VALUES (@t, @c, @s, @i, @l)",
                        Lite.P("@t", table, "@c", c.Name, "@s", c.Seed, "@i", c.Incr, "@l", rows > 0 ? (object)(c.Seed + c.Incr * (rows - 1)) : null));
                    Lite.Exec(Conn, IdentityTrigger(table, c.Name));
                }
                if (c.Type.F == Fam.Stamp)
                {
                    Lite.Exec(Conn, "UPDATE " + Q(table) + " SET " + Q(c.Name) + " = unhex(printf('%016X', (SELECT value FROM __tds_meta WHERE key = 'dbts') + "
                        + "(SELECT count(*) FROM " + Q(table) + " AS x WHERE x.rowid <= " + Q(table) + ".rowid)))");
                    Lite.Exec(Conn, "UPDATE __tds_meta SET value = value + @n WHERE key = 'dbts'", Lite.P("@n", rows));
                    Lite.Exec(Conn, StampTriggers(table, c.Name));
                }
                if (c.NotNull && !c.Ident && c.Type.F != Fam.Stamp
                    && (long)Lite.Scalar(Conn, "SELECT count(*) FROM " + Q(table) + " WHERE " + Q(c.Name) + " IS NULL") > 0)
                    throw new TsqlError(4901, "ALTER TABLE only allows columns to be added that can contain nulls, or have a DEFAULT definition specified, "
                        + "or the column being added is an identity or timestamp column, or alternatively if none of the previous conditions are satisfied "
                        + "the table must be empty to allow addition of this column. Column '" + c.Name + "' cannot be added to non-empty table '" + table
                        + "' because it does not satisfy these conditions.");
                string full = c.Full(false);
                if (full != c.Plain) EditTable(table, items => items.Select(it => Eq(ItemName(it), c.Name) ? full : it).ToList());
                if (c.Pk || c.Unique)
                    Lite.Exec(Conn, "CREATE UNIQUE INDEX " + Q(c.PkName ?? c.UqName ?? ("UQ_" + table + "_" + c.Name)) + " ON " + Q(table) + " (" + Q(c.Name) + ")");
            });
        }

        void AddConstraint(string table, List<Token> t, int s, int e)
        {
            int j = s;
            string cname = null;
            if (t[j].Is("CONSTRAINT")) { cname = t[j + 1].Text; j += 2; }
            var k = t[j];
            if (k.Is("DEFAULT"))
            {
                int fe = -1, d = 0;
                for (int x = j + 1; x < e; x++)
                {
                    if (t[x].IsOp("(")) d++;
                    else if (t[x].IsOp(")")) d--;
                    else if (d == 0 && t[x].Is("FOR")) { fe = x; break; }
                }
                if (fe < 0 || fe + 1 >= e) throw new TsqlError(102, "Incorrect syntax near 'DEFAULT'.", 15);
                string col = t[fe + 1].Text;
                string clause = (cname != null ? "CONSTRAINT " + Q(cname) + " " : "") + "DEFAULT (" + new Rw(ctx).Run(t, j + 1, fe) + ")";
                bool found = false;
                Atomic(() => EditTable(table, items => items.Select(it =>
                {
                    if (!Eq(ItemName(it), col)) return it;
                    found = true;
                    if (Lexer.Lex(it).Any(x => x.Is("DEFAULT")))
                        throw new TsqlError(1781, "Column already has a DEFAULT bound to it.");
                    return it + " " + clause;
                }).ToList()));
                if (!found) throw new TsqlError(1752, "Column '" + col + "' in table '" + table + "' is invalid for creating a default constraint.");
                return;
            }
            if (k.Is("PRIMARY") || k.Is("UNIQUE"))
            {
                j = SkipIndexOptions(t, j + (k.Is("PRIMARY") ? 2 : 1), e);
                int c = Lexer.Match(t, j);
                // The key becomes a plain unique index: its columns are not made NOT NULL, and
                // several NULLs fit. SQL Server forbids NULL in a primary key and allows only one
                // NULL under a UNIQUE constraint.
                Lite.Exec(Conn, "CREATE UNIQUE INDEX " + Q(cname ?? ("UQ_" + table + "_" + t[j + 1].Text)) + " ON " + Q(table) + " (" + new Rw(ctx).Run(t, j + 1, c) + ")");
                return;
            }
            string item = (cname != null ? "CONSTRAINT " + Q(cname) + " " : "") + TableConstraint(t, j, e);
            // The CHECK or FOREIGN KEY clause is written into the stored definition without
            // testing the rows already in the table, so old rows that break it stay. SQL Server
            // tests them unless WITH NOCHECK is given; the WITH choice skipped above changes
            // nothing here.
            Atomic(() => EditTable(table, items => items.Concat(new[] { item }).ToList()));
        }

        void DropConstraint(string table, string cname)
        {
            if (Lite.Scalar(Conn, "SELECT 1 FROM sqlite_master WHERE type = 'index' AND name = @n COLLATE NOCASE", Lite.P("@n", cname)) != null)
            {
                Lite.Exec(Conn, "DROP INDEX " + Q(cname));
                return;
            }
            bool changed = false;
            Atomic(() => changed = EditTable(table, items =>
            {
                var r = new List<string>();
                foreach (var it in items)
                {
                    var k = Lexer.Lex(it);
                    if (k.Count > 1 && k[0].Is("CONSTRAINT") && Eq(k[1].Text, cname)) continue;
                    int a = k.FindIndex(x => x.Is("CONSTRAINT"));
                    while (a >= 0 && !(a + 1 < k.Count && Eq(k[a + 1].Text, cname))) a = k.FindIndex(a + 1, x => x.Is("CONSTRAINT"));
                    if (a < 0) { r.Add(it); continue; }
                    int b = a + 2;
                    if (b < k.Count && (k[b].Is("DEFAULT") || k[b].Is("CHECK")))
                    {
                        b++;
                        b = b < k.Count && k[b].IsOp("(") ? Lexer.Match(k, b) + 1 : b + 1;
                    }
                    else if (b < k.Count && k[b].Is("REFERENCES"))
                    {
                        while (b < k.Count && !k[b].Is("CONSTRAINT")) b++;
                    }
                    else throw Unsupported("Dropping a PRIMARY KEY or UNIQUE constraint declared with its table");
                    r.Add((it.Substring(0, k[a].Pos) + (b < k.Count ? it.Substring(k[b].Pos) : "")).Trim());
                }
                return r;
            }));
            if (!changed)
            {
                Error(new TsqlError(3728, "'" + cname + "' is not a constraint."));
                throw new TsqlError(3727, "Could not drop constraint. See previous errors.");
            }
        }

        void AlterColumn(string table, List<Token> t, int j)
        {
            string col = t[j].Text;
            int ts = j + 1, k = ts;
            if (k < t.Count && t[k].IsName) k++;
            if (k < t.Count && t[k].IsOp("(")) k = Lexer.Match(t, k) + 1;
            var ty = TType.Parse(Rw.TypeText(t, ts, k)) ?? throw new TsqlError(102, "Incorrect syntax near '" + col + "'.", 15);
            bool notNull = false;
            string collate = null;
            for (; k < t.Count; k++)
            {
                if (t[k].Is("NOT") && k + 1 < t.Count && t[k + 1].Is("NULL")) { notNull = true; k++; }
                else if (t[k].Is("COLLATE") && k + 1 < t.Count) collate = t[++k].Text;
            }
            if (notNull && (long)Lite.Scalar(Conn, "SELECT count(*) FROM " + Q(table) + " WHERE " + Q(col) + " IS NULL") > 0)
                throw new TsqlError(515, "Cannot insert the value NULL into column '" + col + "', table '" + ctx.Db + ".dbo." + table + "'; column does not allow nulls. UPDATE fails.");
            var def = new ColDef { Name = col, Type = ty, NotNull = notNull, Collate = collate };
            bool found = false;
            // Only the stored declaration changes. Existing values are neither converted to the
            // new type nor checked against it, whereas SQL Server converts every row and fails the
            // statement if one does not fit.
            Atomic(() => EditTable(table, items => items.Select(it =>
            {
                if (!Eq(ItemName(it), col)) return it;
                found = true;
                var x = Lexer.Lex(it);
                int p = 1;
                if (p < x.Count && x[p].IsName) p++;
                if (p < x.Count && x[p].IsOp("(")) p = Lexer.Match(x, p) + 1;
                var rest = new StringBuilder();
                while (p < x.Count)
                {
                    if (x[p].Is("NOT") && p + 1 < x.Count && x[p + 1].Is("NULL")) { p += 2; continue; }
                    if (x[p].Is("NULL")) { p++; continue; }
                    if (x[p].Is("COLLATE")) { p += 2; continue; }
                    int q = p + 1;
                    while (q < x.Count && !x[q].Is("CONSTRAINT") && !x[q].Is("NOT") && !x[q].Is("NULL") && !x[q].Is("COLLATE")
                        && !x[q].Is("DEFAULT") && !x[q].Is("CHECK") && !x[q].Is("REFERENCES") && !x[q].Is("PRIMARY") && !x[q].Is("UNIQUE"))
                        q = x[q].IsOp("(") ? Lexer.Match(x, q) + 1 : q + 1;
                    rest.Append(' ').Append(it.Substring(x[p].Pos, x[q - 1].End - x[p].Pos));
                    p = q;
                }
                return def.Full(false) + rest;
            }).ToList()));
            if (!found) throw new TsqlError(4924, "ALTER TABLE ALTER COLUMN failed because column '" + col + "' does not exist in table '" + table + "'.");
        }

        void DropColumn(string table, string col)
        {
            Atomic(() =>
            {
                if (Lite.Scalar(Conn, "SELECT 1 FROM __tds_identity WHERE tbl = @t AND col = @c COLLATE NOCASE", Lite.P("@t", table, "@c", col)) != null)
                {
                    Lite.Exec(Conn, "DROP TRIGGER IF EXISTS " + Q("__tds_id_" + table));
                    Lite.Exec(Conn, "DELETE FROM __tds_identity WHERE tbl = @t", Lite.P("@t", table));
                }
                var decl = Lite.Scalar(Conn, "SELECT type FROM pragma_table_info(@t) WHERE name = @c COLLATE NOCASE", Lite.P("@t", table, "@c", col)) as string;
                if (decl == null) throw new TsqlError(4924, "ALTER TABLE DROP COLUMN failed because column '" + col + "' does not exist in table '" + table + "'.");
                if (TType.Parse(decl)?.F == Fam.Stamp)
                    Lite.Exec(Conn, "DROP TRIGGER IF EXISTS " + Q("__tds_rvi_" + table) + "; DROP TRIGGER IF EXISTS " + Q("__tds_rvu_" + table) + ";");
                Lite.Exec(Conn, "ALTER TABLE " + Q(table) + " DROP COLUMN " + Q(col));
            });
        }

        // ---- DROP and TRUNCATE ----

        void Drop(List<Token> t)
        {
            string what = U(t, 1);
            int j = 2;
            bool ifExists = U(t, 2) == "IF" && U(t, 3) == "EXISTS";
            if (ifExists) j = 4;
            var names = Lexer.Split(t, j, t.Count);
            foreach (var (s, e) in names)
            {
                if (e <= s) continue;
                switch (what)
                {
                    case "TABLE":
                        {
                            var (n, _) = ObjName(t, s);
                            if (!TableExists(n))
                            {
                                if (ifExists) continue;
                                throw new TsqlError(3701, "Cannot drop the table '" + n + "', because it does not exist or you do not have permission.", 11);
                            }
                            Atomic(() =>
                            {
                                Lite.Exec(Conn, "DROP TABLE " + Q(n));
                                Lite.Exec(Conn, "DELETE FROM __tds_identity WHERE tbl = @t", Lite.P("@t", n));
                            });
                            break;
                        }
                    case "VIEW":
                        {
                            var (n, _) = ObjName(t, s);
                            if (Lite.Scalar(Conn, "SELECT 1 FROM sqlite_master WHERE type = 'view' AND name = @n COLLATE NOCASE", Lite.P("@n", n)) == null)
                            {
                                if (ifExists) continue;
                                throw new TsqlError(3701, "Cannot drop the view '" + n + "', because it does not exist or you do not have permission.", 11);
                            }
                            Lite.Exec(Conn, "DROP VIEW " + Q(n));
                            break;
                        }
                    case "INDEX":
                        {
                            var (n, _) = ObjName(t, s);
                            Lite.Exec(Conn, "DROP INDEX " + (ifExists ? "IF EXISTS " : "") + Q(n));
                            break;
                        }
                    case "FUNCTION":
                    case "PROC":
                    case "PROCEDURE":
                        {
                            var (n, _) = ObjName(t, s);
                            var r = Lite.Run(Conn, "DELETE FROM __tds_routines WHERE name = @n AND kind = @k", Lite.P("@n", n, "@k", what == "FUNCTION" ? "FN" : "P"));
                            if (r.Changes == 0 && !ifExists)
                                throw new TsqlError(3701, "Cannot drop the " + (what == "FUNCTION" ? "function" : "procedure") + " '" + n + "', because it does not exist or you do not have permission.", 11);
                            LoadFuncs();
                            break;
                        }
                    case "DATABASE":
                        DropDatabase(NameOf(t[s]), ifExists);
                        break;
                    default:
                        throw Unsupported("DROP " + what);
                }
                if (what == "INDEX") break; // DROP INDEX ix ON table names one index
            }
            Done();
        }

        void Truncate(List<Token> t)
        {
            var (n, _) = ObjName(t, 2);
            if (!TableExists(n)) throw new TsqlError(4701, "Cannot find the object \"" + n + "\" because it does not exist or you do not have permissions.");
            Atomic(() =>
            {
                Lite.Exec(Conn, "DELETE FROM " + Q(n));
                Lite.Exec(Conn, "UPDATE __tds_identity SET last = NULL WHERE tbl = @t", Lite.P("@t", n));
            });
            Done();
        }

        // ---- databases: files in the data folder ----

        static bool IsSqliteFile(string path)
        {
            try
            {
                using var f = File.OpenRead(path);
                var h = new byte[16];
                return f.Read(h, 0, 16) == 16 && Encoding.ASCII.GetString(h) == "SQLite format 3\0";
            }
            catch (IOException) { return false; }
            catch (UnauthorizedAccessException) { return false; }
        }

        bool InUseByOthers(string db) => srv.Sessions().Any(x => x != this && Eq(x.Db, db));

        void CreateDatabase(List<Token> t, int i)
        {
            string name = NameOf(t[i]);
            if (!Server.ValidName(name)) throw new TsqlError(102, "Incorrect syntax near '" + name + "'.", 15);
            lock (srv.Files)
            {
                if (srv.PathOf(name) != null) throw new TsqlError(1801, "Database '" + name + "' already exists. Choose a different database name.");
                bool attach = t.Any(x => x.Is("ATTACH") || x.Is("ATTACH_REBUILD_LOG"));
                // Without ATTACH, the file names and sizes given in the statement are not read,
                // and the file goes wherever the server's NewPath puts it. SQL Server creates the
                // files it is given.
                if (attach)
                {
                    int f = t.FindIndex(x => x.Is("FILENAME"));
                    if (f < 0 || f + 2 >= t.Count) throw new TsqlError(102, "Incorrect syntax near 'ATTACH'.", 15);
                    string file = NameOf(t[f + 2]), src = srv.HostPath(file);
                    if (!File.Exists(src) || !IsSqliteFile(src))
                        throw new TsqlError(5120, "Unable to open the physical file \"" + file + "\". Operating system error 2: \"2(The system cannot find the file specified.)\".");
                    // The named file is copied into place, so later changes never reach it. SQL
                    // Server attaches the file where it lies.
                    File.Copy(src, srv.NewPath(name));
                }
                else Lite.Open(srv.NewPath(name), name, true).Dispose();
            }
        }

        void DropDatabase(string name, bool ifExists)
        {
            if (Eq(name, "master")) throw new TsqlError(3708, "Cannot drop the database 'master' because it is a system database.");
            lock (srv.Files)
            {
                string path = srv.PathOf(name);
                if (path == null)
                {
                    if (ifExists) return;
                    throw new TsqlError(3701, "Cannot drop the database '" + name + "', because it does not exist or you do not have permission.", 11);
                }
                if (Eq(ctx.Db, name) || InUseByOthers(name)) throw new TsqlError(3702, "Cannot drop database \"" + name + "\" because it is currently in use.");
                Server.DeleteDbFiles(path);
            }
        }

        /// <summary>The value after "KEYWORD =" (DISK = 'file').</summary>
        string After(List<Token> t, string keyword)
        {
            int k = t.FindIndex(x => x.Is(keyword));
            if (k < 0 || k + 2 >= t.Count || !t[k + 1].IsOp("=")) throw new TsqlError(102, "Incorrect syntax near '" + keyword + "'.", 15);
            return NameOf(t[k + 2]);
        }

        void Backup(List<Token> t)
        {
            if (U(t, 1) != "DATABASE") throw Unsupported("BACKUP " + (t.Count > 1 ? t[1].Text.ToUpperInvariant() : ""));
            string name = NameOf(t[2]);
            string disk = After(t, "DISK");
            string src = srv.PathOf(name) ?? throw new TsqlError(911, "Database '" + name + "' does not exist. Make sure that the name is entered correctly.");
            string dest = srv.HostPath(disk);
            if (!Directory.Exists(Path.GetDirectoryName(Path.GetFullPath(dest))))
            {
                Error(new TsqlError(3201, "Cannot open backup device '" + disk + "'. Operating system error 3(The system cannot find the path specified.)."));
                throw new TsqlError(3013, "BACKUP DATABASE is terminating abnormally.");
            }
            if (Path.GetFullPath(dest) == Path.GetFullPath(src)) throw new TsqlError(3201, "Cannot open backup device '" + disk + "'.");
            var sw = Stopwatch.StartNew();
            long pages;
            // An existing file at the destination is deleted and replaced. SQL Server by default
            // (NOINIT) appends a new backup set to existing media. WITH options such as INIT or
            // COPY_ONLY are not read.
            Server.DeleteDbFiles(dest);
            using (var from = new SqliteConnection(Lite.Cs(src, SqliteOpenMode.ReadWrite)))
            using (var to = new SqliteConnection(Lite.Cs(dest, SqliteOpenMode.ReadWriteCreate)))
            {
                from.Open(); to.Open();
                // The backup is a plain SQLite database file, not SQL Server backup media, so SQL
                // Server itself cannot restore it.
                from.BackupDatabase(to);
                Lite.Exec(to, "PRAGMA journal_mode = DELETE");
                pages = (long)Lite.Scalar(to, "PRAGMA page_count");
            }
            Info(4035, "Processed " + pages + " pages for database '" + name + "', file '" + name + "' on file 1.");
            Info(3014, "BACKUP DATABASE successfully processed " + pages + " pages in " + sw.Elapsed.TotalSeconds.ToString("0.000", CultureInfo.InvariantCulture) + " seconds.");
            Done();
        }

        void Restore(List<Token> t)
        {
            if (U(t, 1) != "DATABASE") throw Unsupported("RESTORE " + (t.Count > 1 ? t[1].Text.ToUpperInvariant() : ""));
            string name = NameOf(t[2]);
            string disk = After(t, "DISK");
            string src = srv.HostPath(disk);
            if (!File.Exists(src))
            {
                Error(new TsqlError(3201, "Cannot open backup device '" + disk + "'. Operating system error 2(The system cannot find the file specified.)."));
                throw new TsqlError(3013, "RESTORE DATABASE is terminating abnormally.");
            }
            if (!IsSqliteFile(src))
            {
                Error(new TsqlError(3241, "The media family on device '" + disk + "' is incorrectly formed. SQL Server cannot process this media family."));
                throw new TsqlError(3013, "RESTORE DATABASE is terminating abnormally.");
            }
            if (!Server.ValidName(name)) throw new TsqlError(102, "Incorrect syntax near '" + name + "'.", 15);
            if (Eq(ctx.Db, name))
                throw new TsqlError(3102, "RESTORE cannot process database '" + name + "' because it is in use by this session. It is recommended that the master database be used when performing this operation.");
            var sw = Stopwatch.StartNew();
            long pages;
            lock (srv.Files)
            {
                if (InUseByOthers(name))
                {
                    Error(new TsqlError(3101, "Exclusive access could not be obtained because the database is in use."));
                    throw new TsqlError(3013, "RESTORE DATABASE is terminating abnormally.");
                }
                // MOVE, REPLACE and other WITH options are not read. An existing database of that
                // name is overwritten at its own path; otherwise a new file is made.
                string dest = srv.PathOf(name) ?? srv.NewPath(name);
                Server.DeleteDbFiles(dest);
                using (var from = new SqliteConnection(Lite.Cs(src, SqliteOpenMode.ReadOnly)))
                using (var to = new SqliteConnection(Lite.Cs(dest, SqliteOpenMode.ReadWriteCreate)))
                {
                    from.Open(); to.Open();
                    from.BackupDatabase(to);
                    Lite.Exec(to, "PRAGMA journal_mode = WAL");
                    pages = (long)Lite.Scalar(to, "PRAGMA page_count");
                }
            }
            Info(4035, "Processed " + pages + " pages for database '" + name + "', file '" + name + "' on file 1.");
            Info(3014, "RESTORE DATABASE successfully processed " + pages + " pages in " + sw.Elapsed.TotalSeconds.ToString("0.000", CultureInfo.InvariantCulture) + " seconds.");
            Done();
        }

        void Dbcc(List<Token> t)
        {
            string cmd = U(t, 1);
            if (cmd != "SHRINKDATABASE") throw Unsupported("DBCC " + cmd);
            string name = ctx.Db;
            if (t.Count > 3 && t[2].IsOp("("))
            {
                var a = t[3];
                // Only the database argument is read. A target percent, NOTRUNCATE and
                // TRUNCATEONLY are ignored, and Shrink rebuilds the whole file with VACUUM every
                // time.
                if (!(a.K == TK.Num && a.Text == "0")) name = NameOf(a);
            }
            if (ctx.TranCount > 0) throw new TsqlError(50000, "DBCC SHRINKDATABASE cannot run inside a user transaction on this stand-in.");
            string path = srv.PathOf(name) ?? throw new TsqlError(911, "Database '" + name + "' does not exist. Make sure that the name is entered correctly.");
            long before, after, pageSize;
            if (Eq(name, ctx.Db)) Shrink(Conn, out before, out after, out pageSize);
            else
                using (var c = Lite.Open(path, name, false)) Shrink(c, out before, out after, out pageSize);
            int dbid = srv.Databases().FirstOrDefault(d => Eq(d.Name, name)).Id;
            long P8(long pages) => pages * pageSize / 8192;
            var si = TType.SmallInt;
            // MinimumSize is one SQLite page in 8 KB units (0 for 4096-byte pages), not the file's
            // recorded minimum size as in SQL Server.
            Table(new[] { "DbId", "FileId", "CurrentSize", "MinimumSize", "UsedPages", "EstimatedPages" },
                new[] { si, si, TType.Int, TType.Int, TType.Int, TType.Int },
                new List<object[]> { new object[] { (long)dbid, 1L, P8(after), P8(1), P8(after), P8(after) } });
            Done(Tok.CmdSelect, 1);
        }

        static void Shrink(SqliteConnection c, out long before, out long after, out long pageSize)
        {
            pageSize = (long)Lite.Scalar(c, "PRAGMA page_size");
            before = (long)Lite.Scalar(c, "PRAGMA page_count");
            Lite.Exec(c, "VACUUM; PRAGMA wal_checkpoint(TRUNCATE);");
            after = (long)Lite.Scalar(c, "PRAGMA page_count");
        }

        void Kill(List<Token> t)
        {
            if (t.Count < 2 || t[1].K != TK.Num || !int.TryParse(t[1].Text, out int spid))
                throw new TsqlError(102, "Incorrect syntax near 'KILL'.", 15);
            if (spid == Spid) throw new TsqlError(6104, "Cannot use KILL to kill your own process.");
            var other = srv.Find(spid) ?? throw new TsqlError(6106, "Process ID " + spid + " is not an active process ID.", 16);
            other.Kill();
            other.Thread?.Join(5000);
            Done();
        }
    }
}
