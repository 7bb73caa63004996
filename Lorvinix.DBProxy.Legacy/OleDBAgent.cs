/*
 * Wraps OLE DB access for the shared agent base class by turning each query, scalar, fill or
 * non-query call into an OleDbCommand. The command is bound to the agent's connection and, when
 * one is open, to its transaction. Every executing method brackets its work with connectionBegin
 * and then connectionEnd(false) in a finally block, leaving the opening and closing of the
 * connection to the base class. The aggregate helpers build their SELECT text on a throwaway
 * OleDbAgent that only formats SQL, then run that text on this agent's connection. Most errors are
 * recorded in info and rethrown as DBProxyException, but executeSelectToTable returns the message
 * instead of throwing.
 */
namespace Lorvinix.DBProxy
{
    using Lorvinix.ShareModuleV103;
    using System;
    using System.Data;
    using System.Data.OleDb;
    using System.Text;

    public class OleDbAgent : TAgent<OleDbCommand, OleDbConnection, OleDbDataAdapter, OleDbTransaction, OleDbDataReader>
    {
        /// <summary>
        /// Tags the agent as the OLE DB kind in the base class; the other two constructors chain
        /// here first.
        /// </summary>
        public OleDbAgent() : base(SupportDb.oleDb)
        {
        }

        /// <summary>
        /// Uses a connection supplied by the caller instead of building one from a connection
        /// string.
        /// </summary>
        public OleDbAgent(OleDbConnection connection) : this()
        {
            this.connection = connection;
        }

        /// <summary>
        /// Stores the string only; createConnection turns it into an OleDbConnection later.
        /// </summary>
        public OleDbAgent(string pConnectionString) : this()
        {
            this.connectionString = pConnectionString;
        }

        /// <summary>
        /// Closes the reader before disposing the agent, so the reader is finished before the
        /// agent's own cleanup runs.
        /// </summary>
        public override void Dispose(IDataReader reader)
        {
            this.closeReader(reader);
            this.Dispose();
        }

        /// <summary>
        /// Converts getFieldSumB's result to double; a rejected name gives null there and 0.0 here,
        /// and a sum over no matching rows gives boxed 0 there and 0.0 here.
        /// </summary>
        public double getFieldSum(string tableName, string fieldName)
        {
            double num = 0.0;
            object obj2 = this.getFieldSumB(tableName, fieldName);
            if ((obj2 == null) || Convert.IsDBNull(obj2))
            {
                return 0.0;
            }
            try
            {
                // Only InvalidCastException is wrapped into DBProxyException; info keeps its
                // message for callers that read it.
                num = Convert.ToDouble(obj2);
            }
            catch (InvalidCastException exception)
            {
                this.info = exception.Message;
                throw new DBProxyException(this.info, exception);
            }
            return num;
        }

        /// <summary>
        /// Same flow as getFieldSum but converts to decimal, which keeps exact decimal digits; the
        /// same null and empty cases map to 0M.
        /// </summary>
        public decimal getFieldSumC(string tableName, string fieldName)
        {
            decimal num = 0M;
            object obj2 = this.getFieldSumB(tableName, fieldName);
            if ((obj2 == null) || Convert.IsDBNull(obj2))
            {
                return 0M;
            }
            try
            {
                num = Convert.ToDecimal(obj2);
            }
            catch (InvalidCastException exception)
            {
                this.info = exception.Message;
                throw new DBProxyException(this.info, exception);
            }
            return num;
        }

        /// <summary>
        /// Returns SUM(fieldName) over tableName, filtered by this agent's conditions.
        /// </summary>
        public object getFieldSumB(string tableName, string fieldName)
        {
            // A name is accepted only if str2Sql leaves it unchanged; otherwise info gets a
            // rejection message and null is returned before any connection work, so no
            // connectionEnd is needed.
            if ((this.str2Sql(tableName) != tableName) || (this.str2Sql(fieldName) != fieldName))
            {
                this.info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            this.connectionBegin();
            // The helper agent only formats the SELECT and is never given a connection; the
            // command below runs on this agent's connection.
            OleDbAgent agent = new OleDbAgent();
            agent.addSelect("sum(" + fieldName + ") as sumValue");
            agent.conditions = this.conditions;
            agent.objectName = tableName;
            OleDbCommand command = new OleDbCommand(agent.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            // OLE DB rejects commands on a connection with a pending local transaction unless the
            // command is enlisted, so the open transaction is attached here.
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            object obj2;
            try
            {
                object obj4 = command.ExecuteScalar();
                // SUM over no rows gives DBNull, and ExecuteScalar gives null for an empty result,
                // so both become boxed int 0; summing an empty table thus returns 0, which
                // getFieldSum turns into 0.0.
                if (Convert.IsDBNull(obj4) || (obj4 == null))
                {
                    return 0;
                }
                obj2 = obj4;
            }
            catch (OleDbException exception)
            {
                this.info = "返回记录数时出现错误：" + exception.Message;
                throw new DBProxyException(this.info, exception);
            }
            finally
            {
                // Runs on success, on error and on the early return of 0, matching the
                // connectionBegin above.
                this.connectionEnd(false);
            }
            return obj2;
        }

        /// <summary>
        /// Returns MAX as an int; null or DBNull from getFieldMaxB, including the null for a
        /// rejected name, becomes 0.
        /// </summary>
        public int getFieldMax(string tableName, string fieldName)
        {
            object obj2 = this.getFieldMaxB(tableName, fieldName);
            try
            {
                if (Convert.IsDBNull(obj2) || (obj2 == null))
                {
                    return 0;
                }
                return Convert.ToInt32(obj2);
            }
            catch (InvalidCastException exception)
            {
                this.info = exception.Message;
                throw new DBProxyException(this.info, exception);
            }
        }

        /// <summary>
        /// Same shape as getFieldSumB but with MAX, and the DBNull from an empty match is returned
        /// as is rather than replaced.
        /// </summary>
        public object getFieldMaxB(string tableName, string fieldName)
        {
            if ((this.str2Sql(tableName) != tableName) || (this.str2Sql(fieldName) != fieldName))
            {
                this.info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            this.connectionBegin();
            OleDbAgent agent = new OleDbAgent();
            agent.addSelect("max(" + fieldName + ") as maxValue");
            agent.conditions = this.conditions;
            agent.objectName = tableName;
            OleDbCommand command = new OleDbCommand(agent.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            object obj2;
            try
            {
                obj2 = command.ExecuteScalar();
            }
            catch (OleDbException exception)
            {
                this.info = "返回记录数时出现错误：" + exception.Message;
                throw new DBProxyException(this.info, exception);
            }
            finally
            {
                this.connectionEnd(false);
            }
            return obj2;
        }

        /// <summary>
        /// Finds the largest value of fieldName that starts with prefix; prefix "AB", for example,
        /// adds a Like condition with the pattern "AB%".
        /// </summary>
        public object getMaxSN(string tableName, string fieldName, string prefix)
        {
            if ((this.str2Sql(tableName) != tableName) || (this.str2Sql(fieldName) != fieldName))
            {
                this.info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            this.connectionBegin();
            OleDbAgent agent = new OleDbAgent();
            agent.addSelect("max(" + fieldName + ") as maxValue");
            // Only this prefix condition is used; this agent's own conditions are not handed to
            // the helper.
            agent.addConditionB(fieldName, prefix + "%", CompareType.Like, LogicType.none, "前缀一致");
            agent.objectName = tableName;
            OleDbCommand command = new OleDbCommand(agent.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            object obj2;
            try
            {
                // With no match MAX yields DBNull, which is returned unchanged for the caller to
                // test.
                obj2 = command.ExecuteScalar();
            }
            catch (OleDbException exception)
            {
                this.info = "返回记录数时出现错误：" + exception.Message;
                throw new DBProxyException(this.info, exception);
            }
            finally
            {
                this.connectionEnd(false);
            }
            return obj2;
        }

        /// <summary>
        /// Counts the rows of objectName under the current conditions; unlike the sum and max
        /// helpers, it also applies mCommandTimeout.
        /// </summary>
        public override int getCount()
        {
            int num = 0;
            OleDbAgent agent = new OleDbAgent();
            this.connectionBegin();
            agent.addSelect("count(*) as countNum");
            agent.conditions = this.conditions;
            agent.objectName = this.objectName;
            OleDbCommand command = new OleDbCommand(agent.createSelect(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            // A zero or negative timeout leaves the command's provider default in place.
            if (this.mCommandTimeout > 0)
            {
                command.CommandTimeout = this.mCommandTimeout;
            }
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            try
            {
                // The scalar is cast straight to int, so the provider must return a 32-bit integer
                // for count(*).
                num = (int) command.ExecuteScalar();
            }
            catch (OleDbException exception)
            {
                this.info = "返回记录数时出现错误：" + exception.Message;
                // Unlike the other helpers, the thrown DBProxyException carries only the message
                // and not the inner OleDbException.
                throw new DBProxyException(this.info);
            }
            finally
            {
                this.connectionEnd(false);
            }
            return num;
        }

        /// <summary>
        /// Sets objectName before delegating, so later calls on this agent also target tableName.
        /// </summary>
        public OleDbDataReader readPage(string tableName)
        {
            this.objectName = tableName;
            return (this.readPage() as OleDbDataReader);
        }

        /// <summary>
        /// Reads only the first row and returns null when the reader is null or has no rows;
        /// GetOrdinal throws if pFieldName is not a column of the result.
        /// </summary>
        public override object readValue(string pFieldName)
        {
            OleDbDataReader reader = null;
            try
            {
                reader = this.read() as OleDbDataReader;
                if ((reader != null) && reader.HasRows)
                {
                    reader.Read();
                    return reader.GetValue(reader.GetOrdinal(pFieldName));
                }
                return null;
            }
            finally
            {
                // The reader is closed on every path, including when GetOrdinal throws.
                this.closeReader(reader);
            }
        }

        /// <summary>
        /// Like readPage(string), this leaves objectName set to tableName afterwards.
        /// </summary>
        public OleDbDataReader read(string tableName)
        {
            this.objectName = tableName;
            return (this.read() as OleDbDataReader);
        }

        /// <summary>
        /// connectionBegin may switch commandType to CloseConnection; the returned reader then owns
        /// the connection, since closing it closes the connection, and mCloseConnectionByReader
        /// records that.
        /// </summary>
        public override IDataReader executeReader(string strReader)
        {
            CommandBehavior commandType = CommandBehavior.Default;
            this.connectionBegin(ref commandType);
            OleDbCommand command = new OleDbCommand(strReader, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0)
            {
                command.CommandTimeout = this.mCommandTimeout;
            }
            command.CommandType = CommandType.Text;
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            try
            {
                OleDbDataReader result = command.ExecuteReader(commandType);
                if (commandType == CommandBehavior.CloseConnection)
                {
                    this.mCloseConnectionByReader = true;
                }
                return result;
            }
            finally
            {
                // This runs as soon as the reader is handed back, before the caller reads any
                // rows.
                this.connectionEnd(false);
            }
        }

        /// <summary>
        /// Appends the comparison text followed by a CDate literal for mValue1, which
        /// Convert.ToDateTime must be able to convert.
        /// </summary>
        protected override void createDateTimeWhere(StringBuilder pWhere, ConditionParameter pSP)
        {
            pWhere.Append(pSP.getCompareString()).Append(this.getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue1)));
        }

        /// <summary>
        /// Formats the value with the current culture's "G" pattern and wraps it in CDate("..."),
        /// so the database parses the text; the leading space lets it follow an operator directly.
        /// </summary>
        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
            return (" CDate(\"" + pDateTime.ToString("G") + "\")");
        }

        /// <summary>
        /// Statement separator this provider reports to the base class.
        /// </summary>
        protected override string sqlStringBreakChar
        {
            get
            {
                return ";";
            }
        }

        /// <summary>
        /// Runs a non-query through the base's executeSqlStringInternel and, on success, records
        /// the affected row count in affectedRecord and a summary in info.
        /// </summary>
        public override void executeNonQuery(string strSql)
        {
            this.connectionBegin();
            if (strSql.Length == 0)
            {
                throw new DBProxyException("执行语句不能为空.");
            }
            OleDbCommand command = new OleDbCommand(strSql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0)
            {
                command.CommandTimeout = this.mCommandTimeout;
            }
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            try
            {
                // A result other than Sucess leaves affectedRecord and info unchanged and skips
                // the identity lookup.
                HandleResult<int> result = this.executeSqlStringInternel(strSql, command);
                if (result.mResult == EMHandleResult.Sucess)
                {
                    this.affectedRecord = result.mValue;
                    this.info = "执行成功,影响语句为" + this.affectedRecord + "条";
                    // @@IDENTITY reports the last identity generated in this connection's session,
                    // so inserts from other sessions do not affect it.
                    if (this.myReturnIdentity)
                    {
                        // The identity is read with a second command on the same connection and
                        // transaction, before the connectionEnd below.
                        this.GetIdentity();
                    }
                }
            }
            catch (Exception exception)
            {
                // Every failure, including one from GetIdentity, is wrapped with the SQL text
                // attached.
                throw new DBProxyException("executeNonQuery执行出错:" + exception.Message, exception, strSql);
            }
            finally
            {
                this.connectionEnd(false);
            }
        }

        private bool GetIdentity()
        {
            this.connectionBegin();
            StringBuilder builder = new StringBuilder();
            builder.Append("select ").Append("@@IDENTITY");
            OleDbCommand command = new OleDbCommand(builder.ToString(), this.connection as OleDbConnection);
            command.CommandType = CommandType.Text;
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            try
            {
                this.myIdentityResult = command.ExecuteScalar();
                return true;
            }
            finally
            {
                this.connectionEnd(false);
            }
        }

        /// <summary>
        /// Rejects an empty statement before touching the connection, then returns ExecuteScalar's
        /// first column of the first row, or null when there are no rows.
        /// </summary>
        protected override object executeSclar(string pSql)
        {
            if (pSql.Length == 0)
            {
                throw new DBProxyException("执行语句不能为空.");
            }
            this.connectionBegin();
            OleDbCommand command = new OleDbCommand(pSql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0)
            {
                command.CommandTimeout = this.mCommandTimeout;
            }
            if (this._dbTran != null)
            {
                command.Transaction = this._dbTran as OleDbTransaction;
            }
            try
            {
                return command.ExecuteScalar();
            }
            finally
            {
                this.connectionEnd(false);
            }
        }

        /// <summary>
        /// Fills the agent's shared dataSet under a table named objectName and returns that same
        /// instance, so rows from repeated calls accumulate in one object.
        /// </summary>
        protected override DataSet executeSelectDS(string strSelectSql)
        {
            this.connectionBegin();
            OleDbCommand selectCommand = new OleDbCommand(strSelectSql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0)
            {
                selectCommand.CommandTimeout = this.mCommandTimeout;
            }
            if (this._dbTran != null)
            {
                selectCommand.Transaction = this._dbTran as OleDbTransaction;
            }
            OleDbDataAdapter adapter = new OleDbDataAdapter(selectCommand);
            try
            {
                adapter.Fill(this.dataSet, this.objectName);
                return this.dataSet;
            }
            finally
            {
                this.connectionEnd(false);
            }
        }

        /// <summary>
        /// Returns a new DataTable named objectName; the adapter and command are disposed before
        /// connectionEnd.
        /// </summary>
        protected override DataTable executeSelect(string sql)
        {
            this.connectionBegin();
            OleDbCommand selectCommand = new OleDbCommand(sql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0)
            {
                selectCommand.CommandTimeout = this.mCommandTimeout;
            }
            if (this._dbTran != null)
            {
                selectCommand.Transaction = this._dbTran as OleDbTransaction;
            }
            OleDbDataAdapter adapter = new OleDbDataAdapter(selectCommand);
            DataTable table = new DataTable(this.objectName);
            try
            {
                adapter.Fill(table);
                return table;
            }
            finally
            {
                adapter.Dispose();
                selectCommand.Dispose();
                this.connectionEnd(false);
            }
        }

        /// <summary>
        /// Fills the caller's DataSet under the table name objectName.
        /// </summary>
        protected override void executeSelectToDS(DataSet ds1, string sql)
        {
            this.connectionBegin();
            OleDbCommand selectCommand = new OleDbCommand(sql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0)
            {
                selectCommand.CommandTimeout = this.mCommandTimeout;
            }
            if (this._dbTran != null)
            {
                selectCommand.Transaction = this._dbTran as OleDbTransaction;
            }
            OleDbDataAdapter adapter = new OleDbDataAdapter(selectCommand);
            new DataTable(this.objectName);
            try
            {
                adapter.Fill(ds1, this.objectName);
            }
            catch (OleDbException exception)
            {
                // The message is left in info and the error is raised as DBProxyException.
                this.info = "读取记录出错:" + exception.Message;
                throw new DBProxyException(this.info, exception);
            }
            finally
            {
                adapter.Dispose();
                selectCommand.Dispose();
                this.connectionEnd(false);
            }
        }

        /// <summary>
        /// Reports errors by return value instead of throwing: "" on success, or the info message
        /// on an OleDbException.
        /// </summary>
        protected override string executeSelectToTable(DataTable table1, string sql)
        {
            this.connectionBegin();
            OleDbCommand selectCommand = new OleDbCommand(sql, this.connection as OleDbConnection);
            if (this.mCommandTimeout > 0)
            {
                selectCommand.CommandTimeout = this.mCommandTimeout;
            }
            if (this._dbTran != null)
            {
                selectCommand.Transaction = this._dbTran as OleDbTransaction;
            }
            OleDbDataAdapter adapter = new OleDbDataAdapter(selectCommand);
            // A non-null table is cleared first, so Fill replaces its rows rather than appending
            // to them.
            if (table1 == null)
            {
                table1 = new DataTable(this.objectName);
            }
            else
            {
                table1.Clear();
            }
            try
            {
                // Fill's return value, the number of rows added, becomes affectedRecord.
                this.affectedRecord = adapter.Fill(table1);
                return "";
            }
            catch (OleDbException exception)
            {
                this.info = "读取记录出错:" + exception.Message;
                return this.info;
            }
            finally
            {
                adapter.Dispose();
                selectCommand.Dispose();
                this.connectionEnd(false);
            }
        }

        /// <summary>
        /// Builds the OleDbConnection from connectionString; an empty string is refused with a
        /// plain Exception.
        /// </summary>
        protected override void createConnection()
        {
            if (this.connectionString.Length > 0)
            {
                this.connection = new OleDbConnection(this.connectionString);
            }
            else
            {
                throw new Exception("DBProxy.OleDBAgent需要数据库连接字符串生成数据库连接");
            }
        }
    }
}
