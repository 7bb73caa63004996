// Part of the SQL Server stand-in (stubs/SqlServer): runs statements on a database's SQLite file and
// prepares each connection: the stand-in's own tables in the file (identity columns, rowversion
// counter, registered functions and procedures), the functions the rewritten T-SQL calls, and the
// catalog views (sysobjects, sys.*, INFORMATION_SCHEMA) read from SQLite's own catalog.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using Microsoft.Data.Sqlite;
using SQLitePCL;

namespace SqlServerStandIn
{
    sealed class LiteError : Exception
    {
        public readonly int Code;
        public LiteError(int code, string msg) : base(msg) { Code = code; }
    }

    sealed class LiteResult
    {
        public string[] Names;
        public string[] Decl;
        public List<object[]> Rows;
        public int Changes;
    }

    static class Lite
    {
        /// <summary>Runs one statement with the parameters it names; Names is null when it returns no columns.</summary>
        public static LiteResult Run(SqliteConnection c, string sql, IDictionary<string, object> prms = null)
        {
            var db = c.Handle;
            int rc = raw.sqlite3_prepare_v2(db, sql, out sqlite3_stmt st, out string tail);
            if (rc != raw.SQLITE_OK) throw Fail(db, rc);
            try
            {
                if (st == null || st.IsInvalid) return new LiteResult();
                int np = raw.sqlite3_bind_parameter_count(st);
                for (int i = 1; i <= np; i++)
                {
                    string name = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
                    object v = null;
                    if (name == null || prms == null || !prms.TryGetValue(name, out v))
                        throw new TsqlError(137, "Must declare the scalar variable \"" + name + "\".", 15, 2);
                    Bind(st, i, v);
                }
                var r = new LiteResult();
                int n = raw.sqlite3_column_count(st);
                if (n > 0)
                {
                    r.Names = new string[n]; r.Decl = new string[n]; r.Rows = new List<object[]>();
                    for (int i = 0; i < n; i++)
                    {
                        r.Names[i] = raw.sqlite3_column_name(st, i).utf8_to_string() ?? "";
                        r.Decl[i] = raw.sqlite3_column_decltype(st, i).utf8_to_string();
                    }
                }
                while ((rc = raw.sqlite3_step(st)) == raw.SQLITE_ROW)
                {
                    if (n == 0) continue;
                    var row = new object[n];
                    for (int i = 0; i < n; i++)
                    {
                        switch (raw.sqlite3_column_type(st, i))
                        {
                            case raw.SQLITE_INTEGER: row[i] = raw.sqlite3_column_int64(st, i); break;
                            case raw.SQLITE_FLOAT: row[i] = raw.sqlite3_column_double(st, i); break;
                            case raw.SQLITE_TEXT: row[i] = raw.sqlite3_column_text(st, i).utf8_to_string(); break;
                            case raw.SQLITE_BLOB: row[i] = raw.sqlite3_column_blob(st, i).ToArray(); break;
                            default: row[i] = null; break;
                        }
                    }
                    r.Rows.Add(row);
                }
                if (rc != raw.SQLITE_DONE) throw Fail(db, rc);
                r.Changes = raw.sqlite3_changes(db);
                return r;
            }
            finally { st?.Dispose(); }
        }

        /// <summary>Runs statements of the stand-in's own (several may stand in one text).</summary>
        public static void Exec(SqliteConnection c, string sql, IDictionary<string, object> prms = null)
        {
            var db = c.Handle;
            while (!string.IsNullOrWhiteSpace(sql))
            {
                int rc = raw.sqlite3_prepare_v2(db, sql, out sqlite3_stmt st, out string tail);
                if (rc != raw.SQLITE_OK) throw Fail(db, rc);
                try
                {
                    if (st != null && !st.IsInvalid)
                    {
                        int np = raw.sqlite3_bind_parameter_count(st);
                        for (int i = 1; i <= np; i++)
                        {
                            string name = raw.sqlite3_bind_parameter_name(st, i).utf8_to_string();
                            Bind(st, i, prms != null && name != null && prms.TryGetValue(name, out var v) ? v : null);
                        }
                        while ((rc = raw.sqlite3_step(st)) == raw.SQLITE_ROW) { }
                        if (rc != raw.SQLITE_DONE) throw Fail(db, rc);
                    }
                }
                finally { st?.Dispose(); }
                sql = tail;
            }
        }

        public static object Scalar(SqliteConnection c, string sql, IDictionary<string, object> prms = null)
        {
            var r = Run(c, sql, prms);
            return r.Rows != null && r.Rows.Count > 0 ? r.Rows[0][0] : null;
        }

        public static Dictionary<string, object> P(params object[] kv)
        {
            var d = new Dictionary<string, object>(StringComparer.OrdinalIgnoreCase);
            for (int i = 0; i + 1 < kv.Length; i += 2) d[(string)kv[i]] = kv[i + 1];
            return d;
        }

        static LiteError Fail(sqlite3 db, int rc) => new LiteError(raw.sqlite3_extended_errcode(db), raw.sqlite3_errmsg(db).utf8_to_string());

        static void Bind(sqlite3_stmt st, int i, object v)
        {
            switch (v)
            {
                case null: case DBNull _: raw.sqlite3_bind_null(st, i); break;
                case bool b: raw.sqlite3_bind_int64(st, i, b ? 1 : 0); break;
                case byte x: raw.sqlite3_bind_int64(st, i, x); break;
                case short x: raw.sqlite3_bind_int64(st, i, x); break;
                case int x: raw.sqlite3_bind_int64(st, i, x); break;
                case long x: raw.sqlite3_bind_int64(st, i, x); break;
                case double x: raw.sqlite3_bind_double(st, i, x); break;
                case float x: raw.sqlite3_bind_double(st, i, x); break;
                case decimal x:
                    // A decimal with a fractional part is stored as a double, so it can lose
                    // digits that SQL Server's decimal keeps exactly.
                    if (decimal.Truncate(x) == x && x >= long.MinValue && x <= long.MaxValue) raw.sqlite3_bind_int64(st, i, (long)x);
                    else raw.sqlite3_bind_double(st, i, (double)x);
                    break;
                case DateTime x: raw.sqlite3_bind_text(st, i, Dates.Text(x)); break;
                case TimeSpan x: raw.sqlite3_bind_text(st, i, x.ToString("c", CultureInfo.InvariantCulture)); break;
                case Guid x: raw.sqlite3_bind_text(st, i, x.ToString().ToUpperInvariant()); break;
                case byte[] x: raw.sqlite3_bind_blob(st, i, x); break;
                default: raw.sqlite3_bind_text(st, i, Convert.ToString(v, CultureInfo.InvariantCulture)); break;
            }
        }

        // ---- opening a database file ----

        const string Meta = @"
CREATE TABLE IF NOT EXISTS __tds_identity (tbl TEXT PRIMARY KEY COLLATE NOCASE, col TEXT, seed INTEGER, incr INTEGER, last INTEGER);
CREATE TABLE IF NOT EXISTS __tds_meta (key TEXT PRIMARY KEY, value);
CREATE TABLE IF NOT EXISTS __tds_routines (name TEXT PRIMARY KEY COLLATE NOCASE, kind TEXT, returns TEXT, params TEXT, body TEXT, created TEXT);
INSERT INTO __tds_meta (key, value) SELECT 'dbts', 2000 WHERE NOT EXISTS (SELECT 1 FROM __tds_meta WHERE key = 'dbts');";

        /// <summary>
        /// Every object is listed under schema dbo (schema_id 1) with an id of rowid * 8 plus 1 for
        /// a table, 2 for a view, 3 for a function and 4 for any other routine. These ids are not
        /// assigned as SQL Server assigns object ids.
        /// </summary>
        const string Views = @"
CREATE TEMP VIEW __tds_objects AS
  SELECT m.rowid * 8 + (CASE m.type WHEN 'table' THEN 1 ELSE 2 END) AS id, m.name AS name,
         CASE m.type WHEN 'table' THEN 'U' ELSE 'V' END AS xtype
  FROM main.sqlite_master m
  WHERE m.type IN ('table', 'view') AND m.name NOT LIKE 'sqlite\_%' ESCAPE '\' AND m.name NOT LIKE '\_\_tds\_%' ESCAPE '\'
  UNION ALL
  SELECT r.rowid * 8 + (CASE r.kind WHEN 'FN' THEN 3 ELSE 4 END), r.name, r.kind FROM main.__tds_routines r;
CREATE TEMP VIEW sysobjects AS SELECT name, id, xtype, 1 AS uid, 0 AS parent_obj, xtype AS type FROM __tds_objects;
CREATE TEMP VIEW __sys_objects AS
  SELECT name, id AS object_id, 1 AS schema_id, 0 AS parent_object_id, xtype AS type,
         CASE xtype WHEN 'U' THEN 'USER_TABLE' WHEN 'V' THEN 'VIEW' WHEN 'FN' THEN 'SQL_SCALAR_FUNCTION' ELSE 'SQL_STORED_PROCEDURE' END AS type_desc,
         0 AS is_ms_shipped
  FROM __tds_objects;
CREATE TEMP VIEW __sys_tables AS SELECT * FROM __sys_objects WHERE type = 'U';
CREATE TEMP VIEW __sys_views AS SELECT * FROM __sys_objects WHERE type = 'V';
CREATE TEMP VIEW __sys_procedures AS SELECT * FROM __sys_objects WHERE type = 'P';
CREATE TEMP VIEW __sys_columns AS
  SELECT o.id AS object_id, p.name AS name, p.cid + 1 AS column_id, __tds_typelen(p.type) AS max_length,
         CASE WHEN p.""notnull"" THEN 0 ELSE 1 END AS is_nullable
  FROM __tds_objects o JOIN pragma_table_info(o.name) p WHERE o.xtype IN ('U', 'V');
CREATE TEMP VIEW syscolumns AS SELECT object_id AS id, name, column_id AS colid, max_length AS length, is_nullable AS isnullable FROM __sys_columns;
CREATE TEMP VIEW __is_tables AS
  SELECT {0} AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, name AS TABLE_NAME,
         CASE xtype WHEN 'U' THEN 'BASE TABLE' ELSE 'VIEW' END AS TABLE_TYPE
  FROM __tds_objects WHERE xtype IN ('U', 'V');
CREATE TEMP VIEW __is_columns AS
  SELECT {0} AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, o.name AS TABLE_NAME, p.name AS COLUMN_NAME, p.cid + 1 AS ORDINAL_POSITION,
         p.dflt_value AS COLUMN_DEFAULT, CASE WHEN p.""notnull"" THEN 'NO' ELSE 'YES' END AS IS_NULLABLE,
         __tds_typename(p.type) AS DATA_TYPE, __tds_typelen(p.type) AS CHARACTER_MAXIMUM_LENGTH
  FROM __tds_objects o JOIN pragma_table_info(o.name) p WHERE o.xtype IN ('U', 'V');
CREATE TEMP VIEW __is_routines AS
  SELECT {0} AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME,
         CASE kind WHEN 'FN' THEN 'FUNCTION' ELSE 'PROCEDURE' END AS ROUTINE_TYPE
  FROM main.__tds_routines;
CREATE TEMP TABLE sysdatabases (name NVARCHAR(128) COLLATE NOCASE, dbid SMALLINT, sid VARBINARY(85), mode SMALLINT, status INT,
  status2 INT, crdate DATETIME, reserved DATETIME, category INT, cmptlevel TINYINT, filename NVARCHAR(260), version SMALLINT);
CREATE TEMP TABLE __sys_databases (name NVARCHAR(128) COLLATE NOCASE, database_id INT, create_date DATETIME,
  compatibility_level TINYINT, collation_name NVARCHAR(128), state TINYINT, state_desc NVARCHAR(60), recovery_model_desc NVARCHAR(60));
CREATE TEMP TABLE sysprocesses (spid SMALLINT, kpid SMALLINT, blocked SMALLINT, dbid SMALLINT, uid SMALLINT,
  login_time DATETIME, last_batch DATETIME, status NCHAR(30), hostname NCHAR(128), program_name NCHAR(128),
  loginame NCHAR(128), cmd NCHAR(16));";

        /// <summary>Opens a database file (creating it when asked) and prepares the connection.</summary>
        public static SqliteConnection Open(string path, string dbName, bool create)
        {
            var c = new SqliteConnection(Cs(path, create ? SqliteOpenMode.ReadWriteCreate : SqliteOpenMode.ReadWrite));
            c.Open();
            try
            {
                raw.sqlite3_busy_timeout(c.Handle, 30000);
                Exec(c, "PRAGMA foreign_keys = ON");
                // a connection to an existing database reads only, so it never waits for another's write
                if (!"wal".Equals(Scalar(c, "PRAGMA journal_mode") as string, StringComparison.OrdinalIgnoreCase)) Exec(c, "PRAGMA journal_mode = WAL");
                if ((long)Scalar(c, "SELECT count(*) FROM sqlite_master WHERE type = 'table' AND name IN ('__tds_identity', '__tds_meta', '__tds_routines')") != 3)
                    Exec(c, Meta);
                Functions(c);
                Exec(c, string.Format(CultureInfo.InvariantCulture, Views, Lexer.Lit(dbName)));
                return c;
            }
            catch
            {
                c.Dispose();
                throw;
            }
        }

        public static string Cs(string path, SqliteOpenMode mode) =>
            new SqliteConnectionStringBuilder { DataSource = path, Pooling = false, Mode = mode }.ToString();

        static object N(object v) => v is DBNull ? null : v;

        static void Functions(SqliteConnection c)
        {
            c.CreateFunction<object, object, object, object>("__tds_convert",
                (ty, v, style) => Conv.Convert(Convert.ToString(N(ty), CultureInfo.InvariantCulture), N(v), N(style)));
            c.CreateFunction<object, object, object, object>("__tds_dateadd", (p, n, d) =>
            {
                if (N(n) == null || N(d) == null) return null;
                var dt = (DateTime?)TType.DateTime.Clr(d) ?? throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
                return Dates.Text(Dates.Add((string)p, Convert.ToDouble(n, CultureInfo.InvariantCulture), dt));
            });
            c.CreateFunction<object, object, object, object>("__tds_datediff", (p, a, b) =>
            {
                if (N(a) == null || N(b) == null) return null;
                var da = (DateTime?)TType.DateTime.Clr(a) ?? throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
                var db = (DateTime?)TType.DateTime.Clr(b) ?? throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
                return Dates.Diff((string)p, da, db);
            });
            c.CreateFunction<object, object, object>("__tds_datepart", (p, d) =>
            {
                if (N(d) == null) return null;
                var dt = (DateTime?)TType.DateTime.Clr(d) ?? throw new TsqlError(241, "Conversion failed when converting date and/or time from character string.");
                return Dates.PartOf((string)p, dt);
            });
            c.CreateFunction<object, object>("__tds_objname", x => N(x) == null ? null : ObjName(Convert.ToString(x, CultureInfo.InvariantCulture)), true);
            c.CreateFunction<object, object, object>("__tds_objprop", (id, prop) =>
            {
                if (N(id) == null || N(prop) == null) return null;
                // Only these four properties are known, read from the id modulo 8. For example, id
                // 17 gives 1, a table. SQL Server answers many more properties, and here any other
                // gives null.
                long kind = Convert.ToInt64(id, CultureInfo.InvariantCulture) % 8;
                switch (Convert.ToString(prop, CultureInfo.InvariantCulture).ToLowerInvariant())
                {
                    case "istable": case "isusertable": return kind == 1 ? 1L : 0L;
                    case "isview": return kind == 2 ? 1L : 0L;
                    case "isscalarfunction": return kind == 3 ? 1L : 0L;
                    case "isprocedure": return kind == 4 ? 1L : 0L;
                    default: return null;
                }
            }, true);
            c.CreateFunction<object>("__tds_newid", () => Guid.NewGuid().ToString().ToUpperInvariant());
            c.CreateFunction<object, object, object, object>("__tds_charindex", (find, inStr, start) =>
            {
                // Matching here always ignores case, while in SQL Server it follows the collation
                // of the inputs.
                if (N(find) == null || N(inStr) == null) return null;
                string f = Convert.ToString(find, CultureInfo.InvariantCulture), s = Convert.ToString(inStr, CultureInfo.InvariantCulture);
                int from = N(start) == null ? 0 : Math.Max(0, Convert.ToInt32(start, CultureInfo.InvariantCulture) - 1);
                if (from > s.Length) return 0L;
                return (long)(s.IndexOf(f, from, StringComparison.OrdinalIgnoreCase) + 1);
            }, true);
            c.CreateFunction<object, object, object>("__tds_right", (s, n) =>
            {
                if (N(s) == null || N(n) == null) return null;
                string x = Convert.ToString(s, CultureInfo.InvariantCulture);
                // A negative count gives an empty string here, while SQL Server raises an error
                // for it.
                int k = Math.Max(0, Convert.ToInt32(n, CultureInfo.InvariantCulture));
                return k >= x.Length ? x : x.Substring(x.Length - k);
            }, true);
            c.CreateFunction<object, object>("__tds_typename", d => TType.Parse(Convert.ToString(N(d), CultureInfo.InvariantCulture))?.Name, true);
            c.CreateFunction<object, object>("__tds_typelen", d =>
            {
                var t = TType.Parse(Convert.ToString(N(d), CultureInfo.InvariantCulture));
                if (t == null || (t.F != Fam.Text && t.F != Fam.Bin)) return null;
                return (long)(t.IsMax ? -1 : t.Len);
            }, true);
        }

        /// <summary>
        /// An object name as OBJECT_ID and IDENT_CURRENT take it: '[dbo].[t]' or 'dbo.t' gives t. The parts are split
        /// at the dots outside brackets and quotes only, so a name such as 't-1' stays whole.
        /// </summary>
        public static string ObjName(string s)
        {
            // Only the last part is kept, so a database or server part before it is dropped, where
            // SQL Server would look in that database.
            s = s ?? "";
            var part = new System.Text.StringBuilder();
            string last = "";
            char close = '\0';
            for (int i = 0; i < s.Length; i++)
            {
                char ch = s[i];
                if (close != '\0')
                {
                    if (ch == close && i + 1 < s.Length && s[i + 1] == close) { part.Append(ch); i++; }
                    else if (ch == close) close = '\0';
                    else part.Append(ch);
                }
                else if (ch == '[') close = ']';
                else if (ch == '"') close = '"';
                else if (ch == '.') { if (part.Length > 0) last = part.ToString(); part.Clear(); }
                else part.Append(ch);
            }
            var name = part.ToString().Trim();
            return name.Length > 0 ? name : last.Trim();
        }
    }
}
