using System;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 参数基类: the name, alias and agent that select, value, condition, order and group
    /// parameters share (written from what DBAgent and the parameter classes call on it).
    /// </summary>
    public class ParameterBase : IDisposable
    {
        /// <summary>
        /// SQL Server 保留关键字: a column or object with one of these names is written in brackets.
        /// </summary>
        public static readonly string[] mSqlServerKeywords = new string[] {
            "ADD", "ALL", "ALTER", "AND", "ANY", "AS", "ASC", "AUTHORIZATION", "BACKUP", "BEGIN", "BETWEEN", "BREAK",
            "BROWSE", "BULK", "BY", "CASCADE", "CASE", "CHECK", "CHECKPOINT", "CLOSE", "CLUSTERED", "COALESCE",
            "COLLATE", "COLUMN", "COMMIT", "COMPUTE", "CONSTRAINT", "CONTAINS", "CONTAINSTABLE", "CONTINUE",
            "CONVERT", "CREATE", "CROSS", "CURRENT", "CURRENT_DATE", "CURRENT_TIME", "CURRENT_TIMESTAMP",
            "CURRENT_USER", "CURSOR", "DATABASE", "DBCC", "DEALLOCATE", "DECLARE", "DEFAULT", "DELETE", "DENY",
            "DESC", "DISK", "DISTINCT", "DISTRIBUTED", "DOUBLE", "DROP", "DUMP", "ELSE", "END", "ERRLVL", "ESCAPE",
            "EXCEPT", "EXEC", "EXECUTE", "EXISTS", "EXIT", "EXTERNAL", "FETCH", "FILE", "FILLFACTOR", "FOR",
            "FOREIGN", "FREETEXT", "FREETEXTTABLE", "FROM", "FULL", "FUNCTION", "GOTO", "GRANT", "GROUP", "HAVING",
            "HOLDLOCK", "IDENTITY", "IDENTITY_INSERT", "IDENTITYCOL", "IF", "IN", "INDEX", "INNER", "INSERT",
            "INTERSECT", "INTO", "IS", "JOIN", "KEY", "KILL", "LEFT", "LIKE", "LINENO", "LOAD", "MERGE", "NATIONAL",
            "NOCHECK", "NONCLUSTERED", "NOT", "NULL", "NULLIF", "OF", "OFF", "OFFSETS", "ON", "OPEN",
            "OPENDATASOURCE", "OPENQUERY", "OPENROWSET", "OPENXML", "OPTION", "OR", "ORDER", "OUTER", "OVER",
            "PERCENT", "PIVOT", "PLAN", "PRECISION", "PRIMARY", "PRINT", "PROC", "PROCEDURE", "PUBLIC", "RAISERROR",
            "READ", "READTEXT", "RECONFIGURE", "REFERENCES", "REPLICATION", "RESTORE", "RESTRICT", "RETURN",
            "REVERT", "REVOKE", "RIGHT", "ROLLBACK", "ROWCOUNT", "ROWGUIDCOL", "RULE", "SAVE", "SCHEMA",
            "SECURITYAUDIT", "SELECT", "SESSION_USER", "SET", "SETUSER", "SHUTDOWN", "SOME", "STATISTICS",
            "SYSTEM_USER", "TABLE", "TABLESAMPLE", "TEXTSIZE", "THEN", "TO", "TOP", "TRAN", "TRANSACTION", "TRIGGER",
            "TRUNCATE", "TRY_CONVERT", "TSEQUAL", "UNION", "UNIQUE", "UNPIVOT", "UPDATE", "UPDATETEXT", "USE",
            "USER", "VALUES", "VARYING", "VIEW", "WAITFOR", "WHEN", "WHERE", "WHILE", "WITH", "WRITETEXT" };

        /// <summary>
        /// 所属的数据库代理
        /// </summary>
        protected DBAgent _DBAgent;

        /// <summary>
        /// 字段名或表达式
        /// </summary>
        protected string myName = string.Empty;

        /// <summary>
        /// 别名, written after aliasPrefix in the select list
        /// </summary>
        public string alias = string.Empty;

        /// <summary>
        /// 参数在所属列表中的位置
        /// </summary>
        public int parameterIndex;

        /// <summary>
        /// 是否为关键字段 (paging orders by the key fields when no order is given)
        /// </summary>
        public bool Key = false;

        private bool disposed = false;

        public ParameterBase(DBAgent pDBAgent)
        {
            _DBAgent = pDBAgent;
        }

        public string Name
        {
            get { return myName; }
            set { myName = value; }
        }

        /// <summary>
        /// " AS " when there is an alias, else empty.
        /// </summary>
        public string aliasPrefix
        {
            get { return (alias == null || alias.Trim().Length == 0) ? string.Empty : " AS "; }
        }

        /// <summary>
        /// 字段名: a keyword is put in brackets; a name with an alias longer than one character is
        /// put in parentheses (as SelectParameter and ValueParameter do) unless ignoreAlias.
        /// </summary>
        public virtual string getName(bool ignoreFunction = false, bool ignoreAlias = false)
        {
            string vName = myName ?? string.Empty;
            if (!vName.StartsWith("[") && Array.FindIndex(mSqlServerKeywords, p1 => string.Compare(p1, vName.Trim(), true) == 0) >= 0)
            {
                vName = "[" + vName.Trim() + "]";
            }
            if (!ignoreAlias && alias != null && alias.Trim().Length > 1)
            {
                vName = "(" + vName + ")";
            }
            return vName;
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            if (!disposed)
            {
                _DBAgent = null;
                disposed = true;
            }
        }
    }
}
