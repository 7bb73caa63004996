/*
 * Runs SQL Server statements for the shared TAgent base. It builds SELECT text through helper
 * SqlAgent instances, runs it on the base connection, and wraps each provider error in
 * DBProxyException together with the statement text. Database methods follow one pattern:
 * connectionBegin, a SqlCommand on connection, the open transaction _dbTran attached when there is
 * one, execution, then connectionEnd in a finally block so it runs on success and on failure.
 * Results and counters go into shared base fields such as affectedRecord, info, dataSet and
 * myIdentityResult, so a later call overwrites or adds to an earlier call's values.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Text;
using System.Timers;

using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// DBProxy.SqlAgent 的摘要说明
    /// </summary>
    public class SqlAgent : TAgent<SqlCommand, SqlConnection, SqlDataAdapter, SqlTransaction,SqlDataReader>
    {
        /// <summary>
        /// Tells the base class which database dialect this agent targets; the other two
        /// constructors chain here first, so that setting is in place before a connection or
        /// connection string is stored.
        /// </summary>
        public SqlAgent():
            base(SupportDb.sqlServer)
        {

        }
        public SqlAgent(SqlConnection connection)
            : this()
        {
            // Goes through the typed connection property below, which writes the base connection
            // field.
            this.connection = connection;
        }
        public SqlAgent(string pConnectionString)
            : this()
        {
            // Kept for createConnection, which builds a SqlConnection from it and throws when it
            // is empty.
            connectionString = pConnectionString;
        }
        public override void Dispose(IDataReader reader)
        {
            // The caller's reader is closed before the agent itself is disposed.
            closeReader(reader);
            Dispose();
        }
        /// <summary>
        /// Like后面的符号
        /// </summary>
        public string LikeChr
        {
            // Wildcard for LIKE values; getMaxSN appends the same character to its prefix.
            get { return "%"; }
        }
        /// <summary>
        /// 按照 如下格式要求设置的时间
        /// sqlserver datetime	CONVERT(datetime,'2004-5-10T12:20:10',126)
        /// </summary>
        /// <param name="pDateTime"></param>
        /// <returns></returns>
        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
            // ToString("s") gives the sortable pattern of year-month-day, a literal T, then
            // hours:minutes:seconds. CONVERT style 126 reads exactly that ISO 8601 form, so the
            // result does not depend on the server's language or date settings. Fractional seconds
            // are dropped, and the leading space keeps the fragment from running into preceding
            // SQL text.
            return " CONVERT(datetime,'" + pDateTime.ToString("s") + "',126)";
        }
        #region Sql专用方法
        /// <summary>
        /// 获取指定字段数据和
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="fieldName"></param>
        /// <returns></returns>
        public double getFieldSum(string tableName, string fieldName)
        {
            double sumValue = 0.0;
            // A null result means either that str2Sql rejected a name, with info holding the
            // message, or that the sum was NULL, as when no row matches; both cases return 0.
            object result = getFieldSumB(tableName, fieldName);
            if (result == null || Convert.IsDBNull(result) == true)
            {
                return 0;
            }
            else
            {
                try
                {
                    sumValue = Convert.ToDouble(result);
                }
                catch(InvalidCastException ex)
                {
                    info = ex.Message;
                    throw new DBProxyException(info, ex);
                }
                return sumValue;
            }
        }
        /// <summary>
        /// Same path as getFieldSum, but converting to decimal keeps a decimal column's sum without
        /// the rounding that a double conversion can add.
        /// </summary>
        public decimal getFieldSumC(string tableName, string fieldName)
        {
            decimal sumValue = 0m;
            object result = getFieldSumB(tableName, fieldName);
            if (result == null || Convert.IsDBNull(result) == true)
            {
                return 0;
            }
            else
            {
                try
                {
                    sumValue = Convert.ToDecimal(result);
                }
                catch (InvalidCastException ex)
                {
                    info = ex.Message;
                    throw new DBProxyException(info, ex);
                }
                return sumValue;
            }
        }
        /// <summary>
        /// Returns the raw SUM value, or null for a rejected name or a NULL sum. The names go into
        /// the SQL text as they are, so they are accepted only when str2Sql leaves them unchanged;
        /// a name it alters is refused with info set.
        /// </summary>
        public object getFieldSumB(string tableName, string fieldName)
        {
            //first check whether tableName and fieldName are vaild
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            // The fresh agent only builds the SELECT text. It gets this agent's conditions so the
            // sum uses the same filter, while execution stays on this agent's connection and
            // transaction.
            SqlAgent agent = new SqlAgent();
            agent.addSelect("sum(" + fieldName + ") as sumValue");
            agent.conditions = this.conditions;
            agent.objectName = tableName;
            //执行连接 打开数据库
            connectionBegin();
            string strSQL = agent.createSelect();
            SqlCommand thiscmd = new SqlCommand(strSQL, connection);
            thiscmd.CommandType = CommandType.Text;
            // Joining the open transaction lets the query see changes made earlier in it;
            // SqlClient also rejects a command on a connection with a pending local transaction
            // unless that transaction is assigned to the command.
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                object result = thiscmd.ExecuteScalar();
                // SUM over no rows, or over only NULL values, comes back as DBNull, which is
                // mapped to null so callers test a single empty case.
                if (Convert.IsDBNull(result))
                {
                    return null;
                }
                else
                {
                    return result;
                }
            }
            catch (Exception e)
            {
                throw new DBProxyException("getFieldSumB执行出错", e, thiscmd.CommandText);
            }
            finally
            {
                connectionEnd();
            }
        }
        /// <summary>
        /// 获取指定字段最大值
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="fieldName"></param>
        /// <returns></returns>
        public int getFieldMax(string tableName, string fieldName)
        {
            // Both a str2Sql refusal (null) and an empty or all-NULL column (DBNull, which
            // getFieldMaxB passes through unmapped) end up as 0 here.
            object result = getFieldMaxB(tableName, fieldName);
            try
            {
                if (Convert.IsDBNull(result) == true || result == null)
                {
                    return 0;
                }
                else
                {
                    // Convert.ToInt32 rounds a non-integer maximum to the nearest integer, with
                    // halves going to even: 12.7 gives 13 and 12.5 gives 12.
                    return System.Convert.ToInt32(result);
                }
            }
            catch (InvalidCastException e)
            {
                info = e.Message;
                throw new DBProxyException(info, e);
            }
        }
        /// <summary>
        /// 获取指定字段最大值
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="fieldName"></param>
        /// <returns></returns>
        public object getFieldMaxB(string tableName, string fieldName)
        {
            //first check whether tableName and fieldName are vaild
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "传入的参数含有有害字符，执行不能继续";
                return null;
            }
            SqlAgent agent = new SqlAgent();
            agent.addSelect("max(" + fieldName + ") as maxValue");
            agent.conditions = this.conditions;
            agent.objectName = tableName;
            //执行连接 打开数据库
            connectionBegin();
            object result;
            string strSQL = agent.createSelect();
            SqlCommand thiscmd = new SqlCommand(strSQL, connection);
            thiscmd.CommandType = CommandType.Text;
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                result = thiscmd.ExecuteScalar();
            }
            catch (Exception e)
            {
                throw new DBProxyException("getFieldMaxB执行出错", e, thiscmd.CommandText);
            }
            finally
            {
                connectionEnd();
            }
            // Unlike getFieldSumB, a DBNull from MAX over no matching rows is returned unchanged,
            // so null here means only that str2Sql refused a name.
            return result;
        }
        /// <summary>
        /// 获得符合指定前缀的最大值
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="fieldName"></param>
        /// <param name="prefix"></param>
        /// <returns>
        /// 返回值为null，或数值字符串，或前缀字符串+数字 如 MAT001
        /// </returns>
        public object getMaxSN(string tableName, string fieldName, string prefix)
        {
            //first check whether tableName and fieldName are vaild
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "传入的参数含有无效字符，执行不能继续";
                return null;
            }
            SqlAgent agent = new SqlAgent();
            agent.addSelect("max(" + fieldName + ") as maxValue");
            // Only rows whose field starts with prefix are considered; this agent's own conditions
            // are not copied. MAX compares text, so MAT010 beats MAT009, but without zero padding
            // MAT9 beats MAT10. A % or _ inside prefix also acts as a LIKE wildcard.
            agent.addConditionB(fieldName, prefix + "%", CompareType.Like, LogicType.none, "前缀一致");
            agent.objectName = tableName;
            //执行连接 打开数据库
            connectionBegin();
            object result;
            string strSQL = agent.createSelect();
            SqlCommand thiscmd = new SqlCommand(strSQL, connection);
            thiscmd.CommandType = CommandType.Text;
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                result = thiscmd.ExecuteScalar();
            }
            catch (Exception e)
            {
                throw new DBProxyException("getMaxSN执行出错", e, thiscmd.CommandText);
            }
            finally
            {
                connectionEnd();
            }
            // DBNull when no value carries the prefix, otherwise the largest matching value as
            // stored.
            return result;
        }
        #endregion
                #region 实现接口
        /// <summary>
        /// 获取符合条件的记录数
        /// </summary>
        /// <returns></returns>
        public override int getCount()
        {
            int count = 0;
            SqlAgent agent = new SqlAgent();

            // The helper gets this agent's filter, grouping, extra WHERE text and object, so the
            // count matches what a select with the same settings would return.
            agent.addSelect("count(*) as countNum");
            agent.conditions = this.conditions;
            agent.groupList = this.groupList;
            agent.whereAppend = this.whereAppend;
            agent.objectName = this.objectName;
            //获取查询语句
            string strSQL = agent.createSelect();
            if(agent.groupList!=null && agent.groupList.Count >0)
            {//存在分组
                // With GROUP BY the inner select yields one count per group, so it is wrapped and
                // the outer query counts those rows: three groups give 3 instead of the first
                // group's count.
                strSQL = String.Format("select count(*) as count1 from ({0}) as t1", strSQL);
            }
            //执行连接 打开数据库
            connectionBegin();
            SqlCommand thiscmd = new SqlCommand(strSQL, connection);
            thiscmd.CommandType = CommandType.Text;
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                // Errors from both execution and the Int32 conversion are caught and rewrapped
                // with the SQL text.
                count = Convert.ToInt32(thiscmd.ExecuteScalar());
            }
            catch (Exception e)
            {
                throw new DBProxyException("getCount执行出错", e, strSQL);
            }
            finally
            {
                connectionEnd();
            }
            return count;
        }
        /// <summary>
        /// 分页读取数据库
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public SqlDataReader readPage(string tableName)
        {
            // Sets the shared objectName before the base paging read, so later calls on this agent
            // also target this table.
            objectName = tableName;
            return readPage() as SqlDataReader;
        }
        public override IDataReader executeReader(string strReader)
        {
            //执行连接 打开数据库
            CommandBehavior behavior = CommandBehavior.Default;
            // connectionBegin may change behavior; when it chooses CloseConnection, closing the
            // returned reader also closes the connection.
            connectionBegin(ref behavior);

            SqlCommand thiscmd = new SqlCommand(strReader, connection);
            if (mCommandTimeout > 0)
            {
                thiscmd.CommandTimeout = mCommandTimeout;
            }
            thiscmd.CommandType = CommandType.Text;
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                SqlDataReader myReader = thiscmd.ExecuteReader(behavior);
                if (behavior == CommandBehavior.CloseConnection)
                {
                    // Records that the reader, which stays open after this method returns, is the
                    // one that will close the connection.
                    mCloseConnectionByReader = true;
                }
                return myReader;
            }
            catch (Exception e)
            {
                throw new DBProxyException("ExecuteReader执行出错", e, strReader);
            }
            finally
            {
                connectionEnd();
            }
        }
        /// <summary>
        /// 不分页读取数据
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public SqlDataReader read(string tableName)
        {
            // Sets the shared objectName before the base read, so later calls on this agent also
            // target this table.
            objectName = tableName;
            return read() as SqlDataReader;
        }
        /// <summary>
        /// 以read()获取数据，read()会应用设置的条件
        /// readValue应用前要设置条件和对象
        /// 注意调用这个函数后，之前设置的条件等会消失
        /// </summary>
        /// <param name="pFieldName">用于查询的字段</param>
        /// <returns></returns>
        public override object readValue(string pFieldName)
        {
            SqlDataReader reader = null;
            try
            {
                reader = read() as SqlDataReader;
                if (reader != null && reader.HasRows)
                {
                    // Only the first row is read and any further rows are ignored; GetOrdinal
                    // throws when pFieldName is not a column of the result, and that exception
                    // reaches the caller after the finally block has run.
                    reader.Read();
                    return reader.GetValue(reader.GetOrdinal(pFieldName));
                }
                else
                {
                    return null;
                }
            }
            finally
            {
                // closeReader is called on every exit path, including the value return and a
                // GetOrdinal failure.
                closeReader(reader);
            }
        }
        /// <summary>
        /// Runs each queued statement in mySqlList on one command. It uses the caller's transaction
        /// when one is open; otherwise it starts and commits its own, unless disableTran is set.
        /// Returns an empty string on success and the info message when the list is empty; failures
        /// throw DBProxyException carrying the statement that failed.
        /// </summary>
        public override string executeSqlString(bool pClearSqlString = false, bool disableTran = false)
        {
            // The upgradeable read lock keeps the list stable while it is enumerated and can be
            // upgraded to the write lock needed to clear it; only one thread may hold it at a
            // time, so concurrent calls run one after another.
            mSqlListRWLock.EnterUpgradeableReadLock();
            try
            {
                if (mySqlList.Count == 0)
                {
                    info = "执行语句不能为空";
                    return info;
                }
                //执行连接 打开数据库
                connectionBegin();

                SqlCommand thiscmd = new SqlCommand();
                if (mCommandTimeout > 0)
                {
                    thiscmd.CommandTimeout = mCommandTimeout;
                }
                thiscmd.Connection = connection;
                bool needCommit = false;
                if (_dbTran != null)
                {
                    thiscmd.Transaction = _dbTran as SqlTransaction;
                }
                else if (!disableTran)
                {
                    // The local transaction makes the batch all-or-nothing, so a failure rolls
                    // back statements already run; needCommit marks that this method, not the
                    // caller, owns the commit.
                    thiscmd.Transaction = thiscmd.Connection.BeginTransaction();
                    needCommit = true;
                }
                thiscmd.CommandType = CommandType.Text;
                string result = string.Empty;
                string sqltxt = string.Empty;
                try
                {
                    foreach (string strSQL in mySqlList)
                    {
                        sqltxt = strSQL;
                        HandleResult<int> res = executeSqlStringInternel(strSQL, thiscmd);
                        if (res.mResult == EMHandleResult.ok)
                        {
                            // affectedRecord is added to, not reset, so it keeps counting across
                            // earlier calls; a result whose mResult is not ok adds nothing.
                            affectedRecord += res.mValue;
                        }
                    }
                    // Clearing happens only after every statement has run without error, so after
                    // a failure the queue is left as it was.
                    if (pClearSqlString)
                    {
                        mSqlListRWLock.EnterWriteLock();
                        try
                        {
                            mySqlList.Clear();
                        }
                        finally
                        {
                            mSqlListRWLock.ExitWriteLock();
                        }
                    }
                    if (needCommit)
                    {
                        if (thiscmd.Transaction != null)
                        {
                            thiscmd.Transaction.Commit();
                        }
                    }
                    return string.Empty;
                }
                catch (SqlException se)
                {
                    // Only a transaction begun here is rolled back; a transaction supplied through
                    // _dbTran is left to its owner.
                    if (needCommit)
                    {
                        if (thiscmd.Transaction != null)
                        {
                            thiscmd.Transaction.Rollback();
                        }
                    }
                    string strError = "SQL execute fail:";
                    int errNO = se.Number;
                    // Error 2627 gets a fixed message. Other server messages are cut to their
                    // first 500 characters, so a 700-character message keeps 500.
                    switch (errNO)
                    {
                        case 2627:
                            strError += "Data already exists";
                            break;
                        default:
                            if (se.Message.Length > 500)
                            {
                                strError += se.Message.Substring(0, 500);
                            }
                            else
                            {
                                strError += se.Message;
                            }
                            break;
                    }
                    throw new DBProxyException(strError, se, sqltxt);
                }
                catch (Exception e)
                {
                    if (needCommit)
                    {
                        if (thiscmd.Transaction != null)
                        {
                            thiscmd.Transaction.Rollback();
                        }
                    }
                    string strError = "SQL execute fail:";
                    if (e.Message.Length > 500)
                    {
                        strError += e.Message.Substring(0, 500);
                    }
                    else
                    {
                        strError += e.Message;
                    }
                    throw new DBProxyException("SQL execute fail:" + e.Message, e, sqltxt);
                }
                finally
                {
                    connectionEnd();
                }
            }
            finally
            {
                mSqlListRWLock.ExitUpgradeableReadLock();
            }
        }
        /// <summary>
        /// Runs one statement through the same internal helper as the batch path, inside the open
        /// transaction if there is one, but never inside a transaction of its own.
        /// </summary>
        public override void executeNonQuery(string strSql)
        {
            //执行连接 打开数据库
            if (strSql.Length == 0)
            {
                // An empty statement is refused before a connection is opened.
                throw new DBProxyException("执行语句不能为空.");
            }
            connectionBegin();
            SqlCommand thiscmd = new SqlCommand(strSql, connection);
            if (mCommandTimeout > 0)
            {
                thiscmd.CommandTimeout = mCommandTimeout;
            }
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                HandleResult<int> res = executeSqlStringInternel(strSql, thiscmd);
                if (res.mResult == EMHandleResult.ok)
                {
                    affectedRecord += res.mValue;
                    // info reports the running total in affectedRecord, which includes earlier
                    // calls and not just this statement.
                    info = "执行成功,影响语句为" + affectedRecord.ToString() + "条";
                    // Identity lookup uses @@IDENTITY, the last identity made in this
                    // connection's session, so inserts from other sessions do not change it.
                    if (myReturnIdentity)
                    {
                        GetIdentity();
                    }
                }
            }
            catch (Exception e)
            {
                throw new DBProxyException("executeNonQuery执行出错:" + e.Message, e, strSql);
            }
            finally
            {
                connectionEnd();
            }
        }
        /// <summary>
        /// Returns ExecuteScalar's first column of the first row: null when there is no row, DBNull
        /// when that value is NULL.
        /// </summary>
        protected override object executeSclar(string pSql)
        {
            //执行连接 打开数据库
            if (pSql.Length == 0)
            {
                throw new DBProxyException("执行语句不能为空.");
            }
            connectionBegin();
            SqlCommand thiscmd = new SqlCommand(pSql, connection);
            if (mCommandTimeout > 0)
            {
                thiscmd.CommandTimeout = mCommandTimeout;
            }
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                object result = thiscmd.ExecuteScalar();
                return result;
            }
            catch (Exception e)
            {
                throw new DBProxyException("executeSclar执行出错:" + e.Message, e, pSql);
            }
            finally
            {
                connectionEnd();
            }
        }
        /// <summary>
        /// 执行查询语句，如果无结果返回，将返回空结果
        /// </summary>
        /// <param name="strSelectSql"></param>
        /// <returns></returns>
        protected override DataSet executeSelectDS(string strSelectSql)
        {
            // Fills the shared dataSet field under a table named after objectName, so repeated
            // calls with the same objectName merge into that table rather than replace it;
            // affectedRecord gets the number of rows Fill added.
            connectionBegin();
            SqlCommand thiscmd = new SqlCommand(strSelectSql, connection);
            if (mCommandTimeout > 0)
            {
                thiscmd.CommandTimeout = mCommandTimeout;
            }
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                SqlDataAdapter myadapter = new SqlDataAdapter(thiscmd);
                affectedRecord = myadapter.Fill(dataSet, objectName);
                return dataSet;
            }
            catch (Exception e)
            {
                throw new DBProxyException("executeSelectDS执行出错", e, strSelectSql);
            }
            finally
            {
                connectionEnd();
            }
        }
        protected override void executeSelectToDS(DataSet ds1, string sql)
        {
            connectionBegin();
            SqlCommand thiscmd = new SqlCommand(sql, connection);
            if (mCommandTimeout > 0)
            {
                thiscmd.CommandTimeout = mCommandTimeout;
            }
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            SqlDataAdapter DA = new SqlDataAdapter(thiscmd);

            try
            {
                // The caller's DataSet is filled under the objectName table; the adapter and
                // command are disposed in finally alongside connectionEnd.
                affectedRecord = DA.Fill(ds1, objectName);
            }
            catch (Exception e)
            {
                throw new DBProxyException("executeSelectToDS执行出错", e, sql);
            }
            finally
            {
                DA.Dispose();
                thiscmd.Dispose();
                connectionEnd();
            }
        }
        protected override DataTable executeSelect(string sql)
        {
            connectionBegin();
            SqlCommand thiscmd = new SqlCommand(sql, connection);
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            if (mCommandTimeout > 0)
            {
                thiscmd.CommandTimeout = mCommandTimeout;
            }
            SqlDataAdapter DA = new SqlDataAdapter(thiscmd);
            // A new table is made on each call, named after objectName; Fill's row count also goes
            // to affectedRecord.
            DataTable dt = new DataTable(objectName);
            try
            {
                affectedRecord = DA.Fill(dt);
                return dt;
            }
            catch (Exception e)
            {
                throw new DBProxyException("executeSelect执行出错", e, sql);
            }
            finally
            {
                DA.Dispose();
                thiscmd.Dispose();
                connectionEnd();
            }
        }
        /// <summary>
        /// 执行查询语句，如果无结果返回，将返回空结果
        /// </summary>
        /// <param name="table1"></param>
        /// <param name="sql"></param>
        /// <returns></returns>
        protected override string executeSelectToTable(DataTable table1, string sql)
        {
            connectionBegin();
            SqlCommand thiscmd = new SqlCommand(sql, connection);
            if (mCommandTimeout > 0)
            {
                thiscmd.CommandTimeout = mCommandTimeout;
            }
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            SqlDataAdapter DA = new SqlDataAdapter(thiscmd);
            if (table1 == null)
            {
                table1 = new DataTable(objectName);
            }
            else
            {
                // Existing rows are cleared so the fill replaces the old contents instead of
                // appending to them; the columns are kept.
                table1.Clear();
            }
            try
            {
                affectedRecord = DA.Fill(table1);
                // An empty string signals success, and errors are thrown rather than returned.
                return string.Empty;
            }
            catch (Exception e)
            {
                throw new DBProxyException("executeSelectToTable执行出错", e, sql);
            }
            finally
            {
                DA.Dispose();
                thiscmd.Dispose();
                connectionEnd();
            }
        }
		/// <summary>
		/// @@IDENTITY returns NULL when the session has made no identity value, so
		/// myIdentityResult may be DBNull.
		/// </summary>
		private bool GetIdentity()
		{
			// Uses the same connection and transaction as the statement that just ran, since
			// @@IDENTITY is tied to that session.
			connectionBegin();
			StringBuilder sql = new StringBuilder();
			sql.Append("select ").Append("@@IDENTITY");
            SqlCommand thiscmd = new SqlCommand(sql.ToString(), connection);
            thiscmd.CommandType = CommandType.Text;
            if (_dbTran != null)
            {
                thiscmd.Transaction = _dbTran as SqlTransaction;
            }
            try
            {
                // The value is kept in myIdentityResult rather than returned; true only signals
                // that the query ran.
                myIdentityResult = thiscmd.ExecuteScalar();
                return true;
            }
            catch (Exception e)
            {
                throw new DBProxyException("GetIdentity执行出错", e, sql.ToString());
            }
            finally
            {
                connectionEnd();
            }
		}
        #endregion
		/// <summary>
		/// Create the cn
		/// </summary>
		protected override void createConnection()
		{
			// A non-empty connectionString is required; the connection is only constructed here,
			// not opened.
			if(connectionString.Length > 0)
			{
                connection = new SqlConnection(connectionString);
				return;
			}
			throw new Exception("DBProxy.SqlAgent需要数据库连接字符串生成数据库连接");
		}
		/// <summary>
		/// 执行存储过程
		/// </summary>
		/// <param name="spName">存储过程名称</param>
		/// <param name="param">存储过程输入输出参数数组</param>
		public object executeSP(string spName, SqlParameter[] param)
		{
			//执行连接 打开数据库
			connectionBegin();

			// spName is taken as a procedure name, because the command type is set to
			// StoredProcedure below.
			SqlCommand thiscmd = new SqlCommand(spName, connection);
			if (mCommandTimeout > 0)
			{
				thiscmd.CommandTimeout = mCommandTimeout;
			}
			if (_dbTran != null)
			{
				thiscmd.Transaction = _dbTran as SqlTransaction;
			}
			thiscmd.CommandType = CommandType.StoredProcedure;

			//增加存储过程必要的返回参数
			string returnValueName = "@RETURN_VALUE";
			bool returnValueSetuped = false;
			// Each SqlParameter is added to this command's collection, and SqlClient refuses a
			// parameter that already belongs to another command's collection.
			if (param != null && param.Length>0)
			{
				foreach (SqlParameter param1 in param)
				{
					thiscmd.Parameters.Add(param1);
					if (returnValueSetuped == false)
					{
						// The first parameter marked ReturnValue names the value to return; any
						// later ones are added but not used for the result.
						if (param1.Direction == ParameterDirection.ReturnValue)
						{
							returnValueName = param1.ParameterName;
							returnValueSetuped = true;
						}
					}
				}
			}

			if (!returnValueSetuped)
			{
				// Without a caller-supplied return parameter, one named @RETURN_VALUE of type
				// Variant is added so the procedure's return code can be read back.
				thiscmd.Parameters.Add(new SqlParameter(returnValueName, SqlDbType.Variant)).Direction = ParameterDirection.ReturnValue;
			}

			try
			{
				thiscmd.ExecuteNonQuery();
				// Output parameters in param get their values after execution, so callers read
				// them from their own array; only the return value is returned.
				return thiscmd.Parameters[returnValueName].Value;
			}
			catch (Exception e)
			{
				throw new DBProxyException("执行存储过程出错", e, spName);
			}
			finally
			{
				connectionEnd();
			}
		}
        /// <summary>
        /// Hides the base connection behind a SqlConnection-typed view: the getter gives null if
        /// the base field holds another connection type, and the setter writes straight to the base
        /// field.
        /// </summary>
        public SqlConnection connection
        {
            get { return base.connection as SqlConnection; }
            set { base.connection = value; }
        }
    }
}
