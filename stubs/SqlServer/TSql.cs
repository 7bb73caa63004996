// Part of the SQL Server stand-in (stubs/SqlServer): reads T-SQL into tokens and statements, and
// rewrites the T-SQL that the program sends and SQLite lacks (TOP, GETDATE, SCOPE_IDENTITY,
// [names], dbo., N'', CONVERT/CAST, DATEADD/DATEDIFF, ISNULL, LEN, SUBSTRING, catalog views ...).
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Text;

namespace SqlServerStandIn
{
    enum TK { Word, QIdent, Str, Num, Hex, Var, SysVar, Op }

    sealed class Token
    {
        public TK K;
        public string Text;
        public int Pos, End;
        public bool Is(string w) => K == TK.Word && string.Equals(Text, w, StringComparison.OrdinalIgnoreCase);
        public bool IsOp(string o) => K == TK.Op && Text == o;
        public bool IsName => K == TK.Word || K == TK.QIdent;
        public string U => K == TK.Word ? Text.ToUpperInvariant() : null;
        public override string ToString() => Text;
    }

    static class Lexer
    {
        public static List<Token> Lex(string s)
        {
            var r = new List<Token>();
            int i = 0, n = s.Length;
            while (i < n)
            {
                char c = s[i];
                if (char.IsWhiteSpace(c)) { i++; continue; }
                // A line comment ends at the line break, a carriage return alone included (the DB proxy sends its
                // scripts with \r line breaks).
                if (c == '-' && i + 1 < n && s[i + 1] == '-') { while (i < n && s[i] != '\n' && s[i] != '\r') i++; continue; }
                if (c == '/' && i + 1 < n && s[i + 1] == '*')
                {
                    int depth = 0;
                    while (i < n)
                    {
                        if (s[i] == '/' && i + 1 < n && s[i + 1] == '*') { depth++; i += 2; }
                        else if (s[i] == '*' && i + 1 < n && s[i + 1] == '/') { depth--; i += 2; if (depth == 0) break; }
                        else i++;
                    }
                    continue;
                }
                int st = i;
                var t = new Token { Pos = st };
                if ((c == 'N' || c == 'n') && i + 1 < n && s[i + 1] == '\'') { i++; c = '\''; }
                if (c == '\'')
                {
                    var sb = new StringBuilder();
                    i++;
                    while (true)
                    {
                        if (i >= n) throw new TsqlError(105, "Unclosed quotation mark after the character string '" + sb + "'.", 15);
                        if (s[i] == '\'')
                        {
                            if (i + 1 < n && s[i + 1] == '\'') { sb.Append('\''); i += 2; continue; }
                            i++; break;
                        }
                        sb.Append(s[i++]);
                    }
                    t.K = TK.Str; t.Text = sb.ToString();
                }
                else if (c == '[' || c == '"')
                {
                    char close = c == '[' ? ']' : '"';
                    var sb = new StringBuilder();
                    i++;
                    while (true)
                    {
                        if (i >= n) throw new TsqlError(105, "Unclosed quotation mark before the name '" + sb + "'.", 15);
                        if (s[i] == close)
                        {
                            if (i + 1 < n && s[i + 1] == close) { sb.Append(close); i += 2; continue; }
                            i++; break;
                        }
                        sb.Append(s[i++]);
                    }
                    t.K = TK.QIdent; t.Text = sb.ToString().TrimEnd();
                }
                else if (c == '@')
                {
                    bool sys = i + 1 < n && s[i + 1] == '@';
                    i += sys ? 2 : 1;
                    while (i < n && IsWordChar(s[i])) i++;
                    t.K = sys ? TK.SysVar : TK.Var; t.Text = s.Substring(st, i - st);
                }
                else if (c == '0' && i + 1 < n && (s[i + 1] == 'x' || s[i + 1] == 'X'))
                {
                    i += 2;
                    while (i < n && Uri.IsHexDigit(s[i])) i++;
                    t.K = TK.Hex; t.Text = s.Substring(st + 2, i - st - 2);
                }
                else if (char.IsDigit(c) || (c == '.' && i + 1 < n && char.IsDigit(s[i + 1])))
                {
                    while (i < n && char.IsDigit(s[i])) i++;
                    if (i < n && s[i] == '.') { i++; while (i < n && char.IsDigit(s[i])) i++; }
                    if (i < n && (s[i] == 'e' || s[i] == 'E') && i + 1 < n && (char.IsDigit(s[i + 1]) || ((s[i + 1] == '+' || s[i + 1] == '-') && i + 2 < n && char.IsDigit(s[i + 2]))))
                    {
                        i += 2;
                        while (i < n && char.IsDigit(s[i])) i++;
                    }
                    t.K = TK.Num; t.Text = s.Substring(st, i - st);
                }
                else if (char.IsLetter(c) || c == '_' || c == '#')
                {
                    while (i < n && IsWordChar(s[i])) i++;
                    t.K = TK.Word; t.Text = s.Substring(st, i - st);
                }
                else
                {
                    string two = i + 1 < n ? s.Substring(i, 2) : null;
                    if (two == "<>" || two == "!=" || two == "<=" || two == ">=" || two == "!<" || two == "!>" || two == "||") { i += 2; t.Text = two; }
                    else { i++; t.Text = c.ToString(); }
                    t.K = TK.Op;
                }
                t.End = i;
                r.Add(t);
            }
            return r;
        }

        static bool IsWordChar(char c) => char.IsLetterOrDigit(c) || c == '_' || c == '#' || c == '$' || c == '@';

        public static int Match(List<Token> t, int open)
        {
            int d = 0;
            for (int i = open; i < t.Count; i++)
            {
                if (t[i].IsOp("(")) d++;
                else if (t[i].IsOp(")") && --d == 0) return i;
            }
            throw new TsqlError(102, "Incorrect syntax near '('.", 15);
        }

        /// <summary>Splits t[s..e) at the commas outside parentheses.</summary>
        public static List<(int s, int e)> Split(List<Token> t, int s, int e)
        {
            var r = new List<(int, int)>();
            if (s >= e) return r;
            int d = 0, a = s;
            for (int i = s; i < e; i++)
            {
                if (t[i].IsOp("(")) d++;
                else if (t[i].IsOp(")")) d--;
                else if (d == 0 && t[i].IsOp(",")) { r.Add((a, i)); a = i + 1; }
            }
            r.Add((a, e));
            return r;
        }

        public static string Quote(string name) => "\"" + name.Replace("\"", "\"\"") + "\"";
        public static string Lit(string s) => "'" + s.Replace("'", "''") + "'";

        public static string Lit(object v)
        {
            switch (v)
            {
                case null: return "NULL";
                case DBNull _: return "NULL";
                case string s: return Lit(s);
                case bool b: return b ? "1" : "0";
                case double d: return d.ToString("R", CultureInfo.InvariantCulture);
                case float f: return ((double)f).ToString("R", CultureInfo.InvariantCulture);
                case decimal m: return m.ToString(CultureInfo.InvariantCulture);
                case DateTime dt: return Lit(Dates.Text(dt));
                case Guid g: return Lit(g.ToString().ToUpperInvariant());
                case byte[] bytes: return "X'" + Convert.ToHexString(bytes) + "'";
                default: return Convert.ToString(v, CultureInfo.InvariantCulture);
            }
        }

        /// <summary>One token as SQLite text.</summary>
        public static string Sql(Token t)
        {
            switch (t.K)
            {
                case TK.Word:
                    return t.Text.All(ch => char.IsLetterOrDigit(ch) || ch == '_') && !char.IsDigit(t.Text[0]) ? t.Text : Quote(t.Text);
                case TK.QIdent: return Quote(t.Text);
                case TK.Str: return Lit(t.Text);
                case TK.Hex: return "X'" + (t.Text.Length % 2 == 1 ? "0" : "") + t.Text + "'";
                default: return t.Text;
            }
        }
    }

    abstract class Stmt { }
    sealed class SimpleStmt : Stmt { public List<Token> T; public string Src; }
    sealed class BlockStmt : Stmt { public readonly List<Stmt> Body = new List<Stmt>(); }
    sealed class IfStmt : Stmt { public List<Token> Cond; public Stmt Then, Else; }

    /// <summary>Cuts a batch into statements: by ';', by the keyword that starts the next statement,
    /// and into BEGIN ... END blocks and IF ... ELSE.</summary>
    sealed class Parser
    {
        static readonly HashSet<string> Starts = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "SELECT", "INSERT", "UPDATE", "DELETE", "CREATE", "ALTER", "DROP", "EXEC", "EXECUTE", "SET", "DECLARE",
            "BEGIN", "COMMIT", "ROLLBACK", "SAVE", "IF", "WHILE", "PRINT", "USE", "BACKUP", "RESTORE", "DBCC", "KILL",
            "TRUNCATE", "RETURN", "GRANT", "REVOKE", "DENY", "MERGE", "RAISERROR", "THROW", "WAITFOR", "GOTO",
        };

        readonly List<Token> t;
        readonly string src;
        int i;

        Parser(string s) { src = s; t = Lexer.Lex(s); }

        public static List<Stmt> Parse(string sql)
        {
            var p = new Parser(sql);
            var r = new List<Stmt>();
            while (true)
            {
                p.Semis();
                if (p.i >= p.t.Count) break;
                if (p.t[p.i].Is("END") || p.t[p.i].Is("ELSE"))
                    throw new TsqlError(156, "Incorrect syntax near the keyword '" + p.t[p.i].Text + "'.", 15);
                r.Add(p.One());
            }
            return r;
        }

        void Semis() { while (i < t.Count && t[i].IsOp(";")) i++; }
        Token At(int k) => k < t.Count ? t[k] : null;

        Stmt One()
        {
            Semis();
            var k = t[i];
            if (k.Is("BEGIN"))
            {
                var n = At(i + 1);
                if (n == null || !(n.Is("TRAN") || n.Is("TRANSACTION") || n.Is("DISTRIBUTED") || n.Is("TRY") || n.Is("CATCH")))
                {
                    i++;
                    var b = new BlockStmt();
                    while (true)
                    {
                        Semis();
                        if (i >= t.Count) throw new TsqlError(102, "Incorrect syntax: BEGIN without END.", 15);
                        if (t[i].Is("END")) { i++; break; }
                        b.Body.Add(One());
                    }
                    return b;
                }
            }
            if (k.Is("IF"))
            {
                i++;
                int s = i;
                Scan(s, true);
                var f = new IfStmt { Cond = t.GetRange(s, i - s) };
                if (i >= t.Count) throw new TsqlError(102, "Incorrect syntax near the end of the IF statement.", 15);
                f.Then = One();
                int save = i;
                Semis();
                if (i < t.Count && t[i].Is("ELSE")) { i++; f.Else = One(); }
                else i = save;
                return f;
            }
            if ((k.Is("CREATE") || k.Is("ALTER")) && IsModule(i + 1))
            {
                var m = new SimpleStmt { T = t.GetRange(i, t.Count - i), Src = src };
                i = t.Count;
                return m;
            }
            int s0 = i;
            Scan(s0, false);
            return new SimpleStmt { T = t.GetRange(s0, i - s0), Src = src };
        }

        bool IsModule(int k)
        {
            if (At(k) != null && At(k).Is("OR") && At(k + 2) != null) k += 2;
            var w = At(k);
            return w != null && (w.Is("PROC") || w.Is("PROCEDURE") || w.Is("FUNCTION") || w.Is("VIEW") || w.Is("TRIGGER"));
        }

        void Scan(int start, bool cond)
        {
            string first = cond ? "IF" : t[start].Text.ToUpperInvariant();
            int depth = 0, caseDepth = 0;
            bool sawSet = false, sawVS = false, sawMain = false;
            Token prev = cond ? null : t[start];
            i = cond ? start : start + 1;
            for (; i < t.Count; prev = t[i], i++)
            {
                var k = t[i];
                if (k.IsOp("(")) { depth++; continue; }
                if (k.IsOp(")")) { depth--; continue; }
                if (depth > 0) continue;
                if (k.IsOp(";")) return;
                if (k.K != TK.Word) continue;
                string u = k.Text.ToUpperInvariant();
                if (u == "CASE") { caseDepth++; continue; }
                if (u == "END") { if (caseDepth > 0) { caseDepth--; continue; } return; }
                if (caseDepth > 0) continue;
                if (u == "ELSE") return;
                if (Starts.Contains(u) && !Continues(first, u, prev, sawSet, sawVS, sawMain)) return;
                if (first == "UPDATE" && u == "SET") sawSet = true;
                if (first == "INSERT" && (u == "VALUES" || u == "SELECT" || u == "EXEC" || u == "EXECUTE" || u == "DEFAULT")) sawVS = true;
                if (first == "WITH" && (u == "SELECT" || u == "INSERT" || u == "UPDATE" || u == "DELETE")) sawMain = true;
            }
        }

        static bool Continues(string first, string u, Token prev, bool sawSet, bool sawVS, bool sawMain)
        {
            if (first == "IF") return false;
            if (first == "GRANT" || first == "REVOKE" || first == "DENY") return true;
            string p = prev == null ? "" : prev.K == TK.Word ? prev.Text.ToUpperInvariant() : prev.Text;
            bool ddl = first == "ALTER" || first == "CREATE";
            switch (u)
            {
                case "SELECT":
                    return p == "UNION" || p == "ALL" || p == "EXCEPT" || p == "INTERSECT"
                        || (first == "INSERT" && !sawVS) || (first == "WITH" && !sawMain);
                case "SET":
                    return (first == "UPDATE" && !sawSet) || first == "ALTER" || (ddl && (p == "DELETE" || p == "UPDATE"));
                case "INSERT":
                case "UPDATE":
                case "DELETE":
                    return (ddl && p == "ON") || p == "," || p == "FOR" || p == "AFTER" || p == "OF" || (first == "WITH" && !sawMain);
                case "EXEC":
                case "EXECUTE":
                    return first == "INSERT" && !sawVS;
                case "DROP":
                case "ALTER":
                    return first == "ALTER";
                case "IF":
                    return first == "DROP" && (p == "TABLE" || p == "VIEW" || p == "DATABASE" || p == "PROCEDURE" || p == "PROC" || p == "FUNCTION" || p == "INDEX" || p == "TRIGGER");
                default:
                    return false;
            }
        }
    }

    /// <summary>What a rewrite reads from the session: current database, login, identities, counts and the
    /// scalar functions registered in the current database.</summary>
    sealed class Ctx
    {
        public string Db = "master", Login = "sa";
        public int Spid;
        public object ScopeIdentity, Identity;
        public long RowCount;
        public int TranCount;
        public readonly Dictionary<string, (TType Type, List<Token> Expr)> Funcs =
            new Dictionary<string, (TType, List<Token>)>(StringComparer.OrdinalIgnoreCase);
    }

    /// <summary>One result column as the select list shows it: whether it has a name and a type that the
    /// expression gives (CONVERT, CAST, COUNT, GETDATE, SCOPE_IDENTITY ...).</summary>
    sealed class Item
    {
        public bool Named;
        public TType Hint;
    }

    /// <summary>Rewrites T-SQL tokens to SQLite text.</summary>
    sealed class Rw
    {
        public const string Now = "strftime('%Y-%m-%d %H:%M:%f','now','localtime')";
        const string UtcNow = "strftime('%Y-%m-%d %H:%M:%f','now')";
        static readonly HashSet<string> Hints = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "NOLOCK", "READUNCOMMITTED", "UPDLOCK", "ROWLOCK", "HOLDLOCK", "TABLOCK", "TABLOCKX", "PAGLOCK", "READPAST",
            "SERIALIZABLE", "REPEATABLEREAD", "READCOMMITTED", "XLOCK", "NOWAIT", "READCOMMITTEDLOCK",
        };
        static readonly HashSet<string> ListEnd = new HashSet<string>(StringComparer.OrdinalIgnoreCase)
        {
            "FROM", "INTO", "WHERE", "GROUP", "ORDER", "HAVING", "UNION", "EXCEPT", "INTERSECT", "FOR", "OPTION",
        };

        readonly Ctx ctx;
        List<Token> t;
        readonly Dictionary<int, string> before = new Dictionary<int, string>();
        readonly HashSet<int> skip = new HashSet<int>();

        public Rw(Ctx c) { ctx = c; }

        public string Run(List<Token> toks) => Run(toks, 0, toks.Count);

        public string Run(List<Token> toks, int s, int e)
        {
            t = toks; before.Clear(); skip.Clear();
            return Sub(s, e);
        }

        string Sub(int s, int e)
        {
            var o = new StringBuilder();
            int i = s;
            while (i < e) i = One(i, e, o);
            Flush(e, o);
            return o.ToString();
        }

        void Flush(int i, StringBuilder o)
        {
            if (before.TryGetValue(i, out var x)) { before.Remove(i); W(o, x); }
        }

        void Add(int i, string s) => before[i] = before.TryGetValue(i, out var x) ? x + " " + s : s;

        static void W(StringBuilder o, string s)
        {
            if (s.Length == 0) return;
            if (o.Length > 0 && o[o.Length - 1] != '.' && s[0] != '.') o.Append(' ');
            o.Append(s);
        }

        Token At(int i, int e) => i < e ? t[i] : null;
        static bool Eq(string a, string b) => string.Equals(a, b, StringComparison.OrdinalIgnoreCase);

        int One(int i, int e, StringBuilder o)
        {
            Flush(i, o);
            if (skip.Contains(i)) return i + 1;
            var k = t[i];
            var nx = At(i + 1, e);
            switch (k.K)
            {
                case TK.Word:
                case TK.QIdent:
                    if (nx != null && nx.IsOp("."))
                    {
                        string nm = k.Text;
                        if (Eq(nm, "dbo") || Eq(nm, ctx.Db) || Eq(nm, "master") || Eq(nm, "tempdb"))
                        {
                            int j = i + 2;
                            if (!Eq(nm, "dbo"))
                            {
                                if (j < e && t[j].IsOp(".")) j++;
                                else if (j + 1 < e && t[j].IsName && Eq(t[j].Text, "dbo") && t[j + 1].IsOp(".")) j += 2;
                            }
                            if (j < e && t[j].IsName) return j;
                        }
                        if ((Eq(nm, "sys") || Eq(nm, "INFORMATION_SCHEMA")) && i + 2 < e && t[i + 2].IsName)
                        {
                            string m = Catalog(nm, t[i + 2].Text);
                            if (m != null) { W(o, m); return i + 3; }
                        }
                    }
                    if (nx != null && nx.IsOp("(") && (k.K == TK.Word || ctx.Funcs.ContainsKey(k.Text)))
                    {
                        int r = Call(i, e, o);
                        if (r >= 0) return r;
                    }
                    if (k.K == TK.Word)
                    {
                        switch (k.U)
                        {
                            case "SELECT": return Select(i, e, o);
                            case "CURRENT_TIMESTAMP": W(o, Now); return i + 1;
                            case "SYSTEM_USER": case "SESSION_USER": W(o, Lexer.Lit(ctx.Login)); return i + 1;
                            case "WITH":
                                // A table hint list such as WITH (NOLOCK) is skipped whole and has
                                // no effect here. SQL Server applies these hints to locking and
                                // isolation for that table.
                                if (nx != null && nx.IsOp("(") && At(i + 2, e) is Token h && h.K == TK.Word && Hints.Contains(h.Text))
                                    return Lexer.Match(t, i + 1) + 1;
                                break;
                        }
                    }
                    W(o, Lexer.Sql(k));
                    return i + 1;
                case TK.Str:
                    if (i > 0 && t[i - 1].Is("LIKE") && k.Text.Contains('[') && !(nx != null && nx.Is("ESCAPE")))
                    {
                        W(o, LikeEscape(k.Text));
                        return i + 1;
                    }
                    W(o, Lexer.Sql(k));
                    return i + 1;
                case TK.SysVar:
                    W(o, SysVar(k.Text));
                    return i + 1;
                case TK.Op:
                    // The older form of a table hint, a lone (NOLOCK) after a table, is dropped
                    // the same way. Only a single hint in parentheses is recognised.
                    if (k.Text == "(" && nx != null && nx.K == TK.Word && Hints.Contains(nx.Text) && At(i + 2, e) is Token c && c.IsOp(")"))
                        return i + 3;
                    // + becomes || only when a string literal stands right beside it. SQL Server
                    // concatenates with + whenever both operands are strings, so two varchar
                    // columns joined by + stay a numeric addition in SQLite here.
                    if (k.Text == "+" && ((i > 0 && t[i - 1].K == TK.Str) || (nx != null && nx.K == TK.Str))) { W(o, "||"); return i + 1; }
                    if (k.Text == "!<") { W(o, ">="); return i + 1; }
                    if (k.Text == "!>") { W(o, "<="); return i + 1; }
                    W(o, k.Text);
                    return i + 1;
                default:
                    W(o, Lexer.Sql(k));
                    return i + 1;
            }
        }

        static string Catalog(string schema, string name)
        {
            string n = name.ToLowerInvariant();
            if (Eq(schema, "sys"))
            {
                switch (n)
                {
                    case "databases": return "__sys_databases";
                    case "objects": return "__sys_objects";
                    case "tables": return "__sys_tables";
                    case "views": return "__sys_views";
                    case "procedures": return "__sys_procedures";
                    case "columns": return "__sys_columns";
                    case "sysdatabases": case "sysobjects": case "sysprocesses": case "syscolumns": return n;
                }
                return null;
            }
            switch (n)
            {
                case "tables": return "__is_tables";
                case "columns": return "__is_columns";
                case "routines": return "__is_routines";
            }
            return null;
        }

        static string LikeEscape(string p)
        {
            var sb = new StringBuilder();
            for (int i = 0; i < p.Length; i++)
            {
                // Only the one-character sets [%], [_], [[] and [^] are turned into their
                // character. Any other bracket set, such as [a-z] or [^0-9], reaches SQLite's LIKE
                // as literal bracket characters, while SQL Server matches it as a character range
                // or an excluded range.
                if (p[i] == '[' && i + 2 < p.Length && p[i + 2] == ']' && (p[i + 1] == '%' || p[i + 1] == '_' || p[i + 1] == '[' || p[i + 1] == '^'))
                {
                    // [%] [_] [[] [^] name the character itself
                    if (p[i + 1] != '^') sb.Append('\\');
                    sb.Append(p[i + 1]);
                    i += 2;
                }
                else if (p[i] == '\\') sb.Append("\\\\");
                else sb.Append(p[i]);
            }
            return Lexer.Lit(sb.ToString()) + " ESCAPE '\\'";
        }

        string SysVar(string name)
        {
            switch (name.ToUpperInvariant())
            {
                // @@IDENTITY is likewise written as a literal from the context when the statement
                // is rewritten, not read at execution.
                case "@@IDENTITY": return Lexer.Lit(ctx.Identity);
                case "@@SPID": return ctx.Spid.ToString(CultureInfo.InvariantCulture);
                case "@@TRANCOUNT": return ctx.TranCount.ToString(CultureInfo.InvariantCulture);
                case "@@ROWCOUNT": return ctx.RowCount.ToString(CultureInfo.InvariantCulture);
                // @@ERROR is always 0 in this stub. In SQL Server it holds the error number of the
                // statement just run, and is 0 only after that statement succeeded.
                case "@@ERROR": return "0";
                case "@@VERSION": return Lexer.Lit(Server.Version);
                case "@@SERVERNAME": return Lexer.Lit(Environment.MachineName);
                // @@LANGUAGE is a fixed us_english here, whereas SQL Server reports the language
                // set for the current session.
                case "@@LANGUAGE": return "'us_english'";
                // @@DBTS reads the stored counter from main.__tds_meta and renders it as eight
                // bytes through a sixteen-digit hex string. SQL Server also returns the current
                // database timestamp as varbinary(8).
                case "@@DBTS": return "(SELECT unhex(printf('%016X', value)) FROM main.__tds_meta WHERE key = 'dbts')";
                default: throw new TsqlError(137, "Must declare the scalar variable \"" + name + "\".", 15, 2);
            }
        }

        int Select(int i, int e, StringBuilder o)
        {
            int j = i + 1;
            var head = "SELECT";
            if (j < e && (t[j].Is("DISTINCT") || t[j].Is("ALL"))) { head += " " + t[j].Text.ToUpperInvariant(); j++; }
            string limit = null;
            if (j < e && t[j].Is("TOP"))
            {
                j++;
                if (j < e && t[j].IsOp("("))
                {
                    int c = Lexer.Match(t, j);
                    limit = Sub(j + 1, c);
                    j = c + 1;
                }
                else if (j < e) { limit = Lexer.Sql(t[j]); j++; }
                // Any percent other than 100 raises error 50000 in this stub. SQL Server instead
                // returns that percentage of the rows, so TOP 50 PERCENT works there but fails
                // here.
                if (j < e && t[j].Is("PERCENT"))
                {
                    // TOP 100 PERCENT (views made by the designer) is every row
                    if (limit.Trim() != "100") throw new TsqlError(50000, "TOP ... PERCENT is not supported by this stand-in.");
                    limit = null;
                    j++;
                }
                // WITH TIES is read and dropped, so the LIMIT stops at exactly n rows. SQL Server
                // also returns every further row that ties with the last one on the ORDER BY.
                if (j + 1 < e && t[j].Is("WITH") && t[j + 1].Is("TIES")) j += 2;
            }
            int end = ScopeEnd(j, e);
            // alias = expression in the select list becomes expression AS alias
            int listEnd = end;
            int d = 0;
            for (int k = j; k < end; k++)
            {
                if (t[k].IsOp("(")) d++;
                else if (t[k].IsOp(")")) d--;
                else if (d == 0 && t[k].K == TK.Word && ListEnd.Contains(t[k].Text)) { listEnd = k; break; }
            }
            foreach (var (a, b) in Lexer.Split(t, j, listEnd))
            {
                if (b - a >= 3 && (t[a].IsName || t[a].K == TK.Str) && t[a + 1].IsOp("="))
                {
                    skip.Add(a); skip.Add(a + 1);
                    Add(b, "AS " + Lexer.Quote(t[a].Text));
                }
            }
            if (limit != null) Add(end, "LIMIT " + limit);
            W(o, head);
            return j;
        }

        int ScopeEnd(int j, int e)
        {
            int d = 0;
            for (int k = j; k < e; k++)
            {
                var x = t[k];
                if (x.IsOp("(")) d++;
                else if (x.IsOp(")")) { if (d == 0) return k; d--; }
                else if (d == 0 && (x.IsOp(";") || x.Is("UNION") || x.Is("EXCEPT") || x.Is("INTERSECT"))) return k;
            }
            return e;
        }

        /// <summary>A function call at t[i] (name) t[i+1] '('; returns the next index, or -1 to leave it as it is.</summary>
        int Call(int i, int e, StringBuilder o)
        {
            int open = i + 1, close = Lexer.Match(t, open);
            var args = Lexer.Split(t, open + 1, close);
            string A(int n) => n < args.Count ? Sub(args[n].s, args[n].e) : "NULL";
            string r;
            switch (t[i].K == TK.Word ? t[i].U : "")
            {
                case "GETDATE": case "SYSDATETIME": case "CURRENT_TIMESTAMP": r = Now; break;
                case "GETUTCDATE": case "SYSUTCDATETIME": r = UtcNow; break;
                case "ISNULL": r = "IFNULL(" + A(0) + ", " + A(1) + ")"; break;
                case "LEN": r = "length(rtrim(" + A(0) + "))"; break;
                case "SUBSTRING": r = "substr(" + A(0) + ", " + A(1) + ", " + A(2) + ")"; break;
                case "CHARINDEX": r = "__tds_charindex(" + A(0) + ", " + A(1) + ", " + (args.Count > 2 ? A(2) : "1") + ")"; break;
                case "LEFT": r = "substr(" + A(0) + ", 1, " + A(1) + ")"; break;
                case "RIGHT": r = "__tds_right(" + A(0) + ", " + A(1) + ")"; break;
                case "CONVERT":
                    // CONVERT's first argument is passed as the type's text, for example
                    // 'nvarchar(50)', and its optional third argument is the style. With no style
                    // given, NULL is passed in its place.
                    r = "__tds_convert(" + Lexer.Lit(TypeText(args[0].s, args[0].e)) + ", " + A(1) + ", " + (args.Count > 2 ? A(2) : "NULL") + ")";
                    break;
                case "CAST":
                    {
                        int asAt = -1, d = 0;
                        for (int k = open + 1; k < close; k++)
                        {
                            if (t[k].IsOp("(")) d++;
                            else if (t[k].IsOp(")")) d--;
                            else if (d == 0 && t[k].Is("AS")) asAt = k;
                        }
                        if (asAt < 0) throw new TsqlError(1035, "Incorrect syntax near 'CAST', expected 'AS'.", 15);
                        // CAST is sent to the same conversion helper as CONVERT with a NULL style.
                        // The type is taken from the tokens after the last top-level AS.
                        r = "__tds_convert(" + Lexer.Lit(TypeText(asAt + 1, close)) + ", " + Sub(open + 1, asAt) + ", NULL)";
                        break;
                    }
                case "DATEADD": r = "__tds_dateadd(" + Lexer.Lit(t[args[0].s].Text) + ", " + A(1) + ", " + A(2) + ")"; break;
                case "DATEDIFF": r = "__tds_datediff(" + Lexer.Lit(t[args[0].s].Text) + ", " + A(1) + ", " + A(2) + ")"; break;
                case "DATEPART": r = "__tds_datepart(" + Lexer.Lit(t[args[0].s].Text) + ", " + A(1) + ")"; break;
                case "YEAR": case "MONTH": case "DAY": r = "__tds_datepart('" + t[i].U.ToLowerInvariant() + "', " + A(0) + ")"; break;
                // SCOPE_IDENTITY() is replaced by the context's value at rewrite time, written as
                // a literal. A NULL context value gives NULL, as SQL Server does before any insert
                // in the scope.
                case "SCOPE_IDENTITY": r = Lexer.Lit(ctx.ScopeIdentity); break;
                case "IDENT_CURRENT": r = "(SELECT IFNULL(last, seed) FROM main.__tds_identity WHERE tbl = __tds_objname(" + A(0) + "))"; break;
                case "OBJECT_ID": r = "(SELECT id FROM __tds_objects WHERE name = __tds_objname(" + A(0) + ") COLLATE NOCASE)"; break;
                case "OBJECTPROPERTY": r = "__tds_objprop(" + A(0) + ", " + A(1) + ")"; break;
                case "DB_NAME": r = Lexer.Lit(ctx.Db); break;
                case "NEWID": r = "__tds_newid()"; break;
                case "SUSER_SNAME": case "SUSER_NAME": case "USER_NAME": r = Lexer.Lit(ctx.Login); break;
                case "COUNT_BIG": r = "count(" + Sub(open + 1, close) + ")"; break;
                default:
                    if (ctx.Funcs.TryGetValue(t[i].Text, out var f))
                    {
                        // A registered scalar function is held as one stored expression with no
                        // parameters, so any call that passes arguments raises 8144 here. SQL
                        // Server binds the arguments to the function's declared parameters.
                        if (args.Count > 0) throw new TsqlError(8144, "Procedure or function " + t[i].Text + " has too many arguments specified.");
                        // The function body is rewritten inline at each call with a fresh rewriter
                        // sharing this session context. The result is wrapped in parentheses so it
                        // stays one operand inside the surrounding expression.
                        r = "(" + new Rw(ctx).Run(f.Expr) + ")";
                        break;
                    }
                    return -1;
            }
            W(o, r);
            return close + 1;
        }

        /// <summary>The type named by t[s..e), e.g. "nvarchar(50)" or "decimal(18,2)".</summary>
        string TypeText(int s, int e) => TypeText(t, s, e);

        public static string TypeText(List<Token> t, int s, int e)
        {
            var sb = new StringBuilder();
            for (int k = s; k < e; k++)
            {
                var x = t[k];
                if (x.IsOp("(") || x.IsOp(")") || x.IsOp(",")) sb.Append(x.Text);
                else { if (sb.Length > 0 && char.IsLetterOrDigit(sb[sb.Length - 1]) && x.K == TK.Word) sb.Append(' '); sb.Append(x.Text); }
            }
            return sb.ToString();
        }

        // ---- the select list of a statement's result ----

        /// <summary>The columns of the statement's result as its select list names them; null when the
        /// list has a * or the statement is no SELECT.</summary>
        public static List<Item> Items(List<Token> t, Ctx ctx)
        {
            int s = -1;
            if (t.Count > 0 && t[0].Is("SELECT")) s = 0;
            else if (t.Count > 0 && t[0].Is("WITH"))
            {
                int d = 0;
                for (int k = 1; k < t.Count; k++)
                {
                    if (t[k].IsOp("(")) d++;
                    else if (t[k].IsOp(")")) d--;
                    else if (d == 0 && t[k].Is("SELECT")) { s = k; break; }
                }
            }
            if (s < 0) return null;
            int j = s + 1;
            if (j < t.Count && (t[j].Is("DISTINCT") || t[j].Is("ALL"))) j++;
            if (j < t.Count && t[j].Is("TOP"))
            {
                j++;
                if (j < t.Count && t[j].IsOp("(")) j = Lexer.Match(t, j) + 1; else j++;
                if (j < t.Count && t[j].Is("PERCENT")) j++;
                if (j + 1 < t.Count && t[j].Is("WITH") && t[j + 1].Is("TIES")) j += 2;
            }
            int end = t.Count, dd = 0;
            for (int k = j; k < t.Count; k++)
            {
                if (t[k].IsOp("(")) dd++;
                else if (t[k].IsOp(")")) dd--;
                else if (dd == 0 && (t[k].IsOp(";") || (t[k].K == TK.Word && ListEnd.Contains(t[k].Text)))) { end = k; break; }
            }
            var r = new List<Item>();
            foreach (var (a, b) in Lexer.Split(t, j, end))
            {
                if (b <= a) return null;
                if (t[b - 1].IsOp("*")) return null;
                int xa = a, xb = b;
                bool named = false;
                if (b - a >= 3 && t[b - 2].Is("AS")) { named = true; xb = b - 2; }
                else if (b - a >= 3 && (t[a].IsName || t[a].K == TK.Str) && t[a + 1].IsOp("=")) { named = true; xa = a + 2; }
                else if (b - a >= 2 && (t[b - 1].K == TK.QIdent || t[b - 1].K == TK.Str || (t[b - 1].K == TK.Word && !t[b - 1].Is("END") && !t[b - 1].Is("NULL")))
                    && (t[b - 2].IsOp(")") || t[b - 2].IsName || t[b - 2].K == TK.Num || t[b - 2].K == TK.Str || t[b - 2].K == TK.Var || t[b - 2].K == TK.SysVar))
                { named = true; xb = b - 1; }
                if (!named)
                {
                    // a plain column reference keeps its name
                    bool col = true;
                    for (int k = xa; k < xb; k++)
                        if (!((k - xa) % 2 == 0 ? t[k].IsName : t[k].IsOp("."))) { col = false; break; }
                    named = col && (xb - xa) % 2 == 1;
                }
                r.Add(new Item { Named = named, Hint = Hint(t, xa, xb, ctx) });
            }
            return r;
        }

        static TType Hint(List<Token> t, int a, int b, Ctx ctx)
        {
            while (b - a > 2 && t[a].IsName && Eq(t[a].Text, "dbo") && t[a + 1].IsOp(".")) a += 2;
            if (b - a == 1)
            {
                var x = t[a];
                if (x.K == TK.SysVar)
                {
                    switch (x.Text.ToUpperInvariant())
                    {
                        case "@@IDENTITY": return TType.Ident;
                        case "@@SPID": return TType.SmallInt;
                        case "@@TRANCOUNT": case "@@ROWCOUNT": case "@@ERROR": return TType.Int;
                        case "@@VERSION": case "@@SERVERNAME": case "@@LANGUAGE": return TType.SysName;
                        case "@@DBTS": return TType.Parse("varbinary(8)");
                    }
                }
                if (x.Is("CURRENT_TIMESTAMP")) return TType.DateTime;
                if (x.Is("SYSTEM_USER") || x.Is("SESSION_USER")) return TType.SysName;
                return null;
            }
            if (b - a >= 3 && t[a].IsName && t[a + 1].IsOp("(") && Lexer.Match(t, a + 1) == b - 1)
            {
                if (ctx.Funcs.TryGetValue(t[a].Text, out var f)) return f.Type;
                if (t[a].K != TK.Word) return null;
                switch (t[a].U)
                {
                    case "CONVERT":
                        {
                            var args = Lexer.Split(t, a + 2, b - 1);
                            return TType.Parse(TypeText(t, args[0].s, args[0].e));
                        }
                    case "CAST":
                        {
                            int asAt = -1, d = 0;
                            for (int k = a + 2; k < b - 1; k++)
                            {
                                if (t[k].IsOp("(")) d++;
                                else if (t[k].IsOp(")")) d--;
                                else if (d == 0 && t[k].Is("AS")) asAt = k;
                            }
                            return asAt < 0 ? null : TType.Parse(TypeText(t, asAt + 1, b - 1));
                        }
                    case "SCOPE_IDENTITY": case "IDENT_CURRENT": return TType.Ident;
                    case "COUNT": case "DATEDIFF": case "DATEPART": case "YEAR": case "MONTH": case "DAY": case "LEN":
                    case "CHARINDEX": case "OBJECT_ID": case "OBJECTPROPERTY":
                        return TType.Int;
                    case "COUNT_BIG": return TType.BigInt;
                    case "GETDATE": case "GETUTCDATE": case "SYSDATETIME": case "SYSUTCDATETIME": case "DATEADD": return TType.DateTime;
                    case "NEWID": return TType.Parse("uniqueidentifier");
                    case "DB_NAME": case "SUSER_SNAME": case "SUSER_NAME": case "USER_NAME": return TType.SysName;
                }
            }
            return null;
        }
    }
}
