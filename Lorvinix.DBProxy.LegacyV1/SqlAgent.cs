/*
 * Runs SQL Server work for the generic TAgent base, using the SqlClient command, connection,
 * adapter, transaction, reader and exception types. The sum, max and count helpers build their
 * SELECT text with a throwaway SqlAgent's createSelect, copying in the conditions, grouping or
 * object name they need, and then run that text on this agent's own connection. The executing
 * methods share a pattern: dbExecuteBegin, build a SqlCommand on the current connection, call
 * bindTransactionIfExist, execute, and in finally call dbExecuteEnd(false) when the begin result
 * allows it. Failures are mostly rethrown as DBProxyException carrying the SQL text. The
 * connection manager can be swapped only while neither a transaction nor an open connection is
 * active.
 */
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using System;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using System.Text;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 操作SQLServer数据库的代理。
    /// </summary>
    public class SqlAgent : TAgent<SqlCommand, SqlConnection, SqlDataAdapter, SqlTransaction, SqlDataReader, SqlException>
    {
        #region 初始化对象

        /// <summary>
        /// 创建对象时，设定查询条件。
        /// </summary>
        public SqlAgent():base(SupportDb.sqlServer)
        {
        }
        /// <summary>
        /// 创建可用连接对象时，设定查询条件。
        /// </summary>
        public SqlAgent(SqlConnection connection):this()
        {
            // The cast to DbConnection selects the overload that takes the database kind plus a
            // connection, not the single-argument createConnectionManager further down. This runs
            // after the parameterless constructor.
            createConnectionManager(SupportDb.sqlServer, (DbConnection)connection);
        }
        /// <summary>
        /// 创建可用连接对象时，设定查询条件。
        /// </summary>
        public SqlAgent(string pConnectionString) : this()
        {
            createConnectionManager(SupportDb.sqlServer, pConnectionString);
        }

        #endregion

        #region 基础操作函数

        protected override SqlCommand getCommand(string pSql,DbConnection pConnection)
        {
            return new SqlCommand(pSql, connection as SqlConnection);
        }

        /// <summary>
        /// 关闭相关的Reader和数据连接
        /// </summary>
        /// <param name="reader"></param>
        public override void Dispose(IDataReader reader)
        {
            closeReader(reader);//引用父类的CloseReader，又由于仅关闭reader影响数据库操作效率，因此需要连DB连接一起关闭。
            Dispose();
        }


        #endregion

        #region SQL监察／校验
        /// <summary>
        /// 数据库执行时的模糊变量
        /// </summary>
        public String LikeChr
        {
            // % is the SQL Server LIKE wildcard for any run of zero or more characters; getMaxSN
            // appends the same character itself when it builds its prefix match.
            get { return "%"; }
        }
        #endregion

        #region 日期格式处理函数（受到时间格式优先级的控制）
        /// <summary>
        /// 返回数据库格式的日期。
        /// </summary>
        /// <param name="pDateTime"></param>
        /// <returns></returns>
        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
            // Format "s" gives the pattern yyyy-MM-ddTHH:mm:ss with no fraction and no zone, and
            // style 126 makes CONVERT read exactly that ISO 8601 form, so the result does not
            // depend on the server's language or date settings. Fractional seconds are dropped.
            return " CONVERT(datetime,'" + pDateTime.ToString("s") + "',126)";
        }
        protected override string getDateConditionFormatForDB(DateTime pDateTime)
        {
            // Turns the datetime into an int. SQL Server counts whole days from 1900-01-01 and
            // drops the time of day, so the value can be compared by day.
            return " DATEDIFF(day,0," + getDateTimeFormatForDB(pDateTime) +")" ;
        }
        #endregion

        #region 聚合相关操作（保证速度可靠先放到SQLAgent里）
        /// <summary>
        /// 获取指定字段的总和（20090511取Double型的最大值，可以支持近15位的精度）
        /// </summary>
        /// <param name="tableName">对象名(如果要求的是某一指定对象的聚合．否则服务器会处理所有有权限聚合)</param>
        /// <param name="fieldName">需要聚合的字段以及别名(SELECT SUM(SafeNum) as SafeNum1 SafeNum SafeNum2)</param>
        /// <returns></returns>
        public Double getFieldSum(string tableName, string fieldName)
        {
            Double result = 0;
            object tempResult = getFieldSumB(tableName, fieldName);
            // A null from getFieldSumB covers two cases: a SUM over no rows or only NULLs, and a
            // rejected table or field name. Both come back as 0, and in the rejected case the
            // reason is left in info.
            if (tempResult == null || Convert.IsDBNull(tempResult)) return 0;
            try
            {
                // Double keeps about 15 significant digits, so a large decimal SUM can lose its
                // last digits here; getFieldSumC keeps the exact decimal instead.
                result = Convert.ToDouble(tempResult);
            }
            catch (InvalidCastException ex)
            {
                // The message is stored in info before the throw, so it can still be read on the
                // agent after the exception is caught.
                info = ex.Message;
                throw new DBProxyException(info,ex);
            }
            return result;
        }
        /// <summary>
        /// 获取指定字段的总和（考虑到SQLSERVER类型的有效性使用String/decimal进行结果撑握　＠20101014）
        /// </summary>
        /// <param name="tableName">对象名</param>
        /// <param name="fieldName">需要聚合的字段以及别名(SELECT SUM(SafeNum) as SafeNum1 SafeNum SafeNum2)</param>
        /// <returns></returns>
        public decimal getFieldSumC(string tableName, string fieldName)
        {
            Decimal result;
            result = default(Decimal);

            object tempResult = getFieldSumB(tableName, fieldName);
            if (tempResult == null || Convert.IsDBNull(tempResult)) return 0;
            try
            {
                // Convert.ToDecimal keeps a decimal or money SUM exact: for example,
                // 12345678901234567.89 stays whole, where a double would round it to about
                // 1.2345678901234568E16.
                result = Convert.ToDecimal(tempResult);
            }
            catch (InvalidCastException ex)
            {
                info = ex.Message;
                throw new DBProxyException( info,ex);
            }
            return result;
        }

        /// <summary>
        /// 获取指定字段的总和
        /// </summary>
        /// <param name="tableName">对象名(如果要求的是某一指定对象的聚合．否则服务器会处理所有有权限聚合)</param>
        /// <param name="fieldName">需要聚合的字段以及别名(SELECT SUM(SafeNum) as SafeNum1 SafeNum SafeNum2)</param>
        /// <returns></returns>
        public object getFieldSumB(string tableName, string fieldName)
        {
            // str2Sql is used only as a test here. A name that it would change is refused: no SQL
            // is built or run, info gets the reason, and the caller receives null.
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "The argument passed in contains harmful characters and execution cannot continue";
                return null;
            }

            object result;
            // The helper agent only produces SQL text through createSelect and is never executed;
            // the command below runs on this agent's connection.
            SqlAgent myCommandText = new SqlAgent();
            // fieldName goes into the text verbatim, so a field named Amount yields sum(Amount) as
            // sumValue.
            myCommandText.addSelect("sum(" + fieldName + ") as sumValue");
            // Carrying over this agent's conditions limits the sum to the conditions already added
            // to this agent.
            myCommandText.conditions = conditions;
            myCommandText.objectName = tableName;

            SuccessFailResult myIsOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(myCommandText.createSelect(), connection as SqlConnection);
            myCommand.CommandType = CommandType.Text;
            // Attached before execution because SqlClient refuses to run a command on a connection
            // that has a pending local transaction unless the command's Transaction is set.
            mConnectionManager.bindTransactionIfExist(myCommand);

            try
            {
                result = myCommand.ExecuteScalar();
                // SUM over no matching rows, or over only NULLs, gives SQL NULL, which
                // ExecuteScalar returns as DBNull. It is turned into null here so callers test
                // only one empty value.
                if (Convert.IsDBNull(result)) { return null; }
                else
                {
                    return result;
                }
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("getFieldSumB fail", ex, myCommand.CommandText);
                throw myException;
            }
            finally
            {
                // Runs on both success and failure, but dbExecuteEnd(false) is called only when
                // the begin result's mResult equals EMSuccessFail.缺省.
                if (myIsOpen.mResult == EMSuccessFail.缺省)
                    dbExecuteEnd(false);
            }
        }

        #endregion

        #region 聚合查找操作
        /// <summary>
        /// 获取某字段的当前最大值
        /// </summary>
        /// <param name="tableName">对象名</param>
        /// <param name="fieldName">字段名</param>
        /// <returns></returns>
        public int getFieldMax(string tableName, string fieldName)
        {
            object result = getFieldMaxB(tableName, fieldName);

            try
            {
                // Null (a rejected name) and DBNull (MAX over no rows) both give 0, so an empty
                // table looks the same as a table whose largest value is 0.
                if (Convert.IsDBNull(result) || result == null) { return 0; }
                else
                {
                    // Convert.ToInt32 rounds a fractional MAX to the nearest integer, with halves
                    // going to the even neighbour, so 2.5 becomes 2. A value beyond the Int32
                    // range raises OverflowException, which is not the caught exception type.
                    return Convert.ToInt32(result);
                }
            }
            catch (InvalidCastException ex)
            {
                info = ex.Message;
                throw new DBProxyException(info, ex);
            }
        }


        public object getFieldMaxB(string tableName, string fieldName)
        {
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "The argument passed in contains harmful characters and execution cannot continue";
                return null;
            }

            object result;
            SqlAgent myCommandText = new SqlAgent();
            myCommandText.addSelect("max(" + fieldName + ") as maxValue");
            myCommandText.conditions = conditions;
            myCommandText.objectName = tableName;

            SuccessFailResult myIsOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(myCommandText.createSelect(), connection as SqlConnection);
            myCommand.CommandType = CommandType.Text;
            mConnectionManager.bindTransactionIfExist(myCommand);

            try
            {
                result = myCommand.ExecuteScalar();
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("getFieldMaxB fail", ex, myCommand.CommandText);
                throw myException;
            }
            finally
            {
                if (myIsOpen.mResult == EMSuccessFail.缺省)
                    dbExecuteEnd(false);
            }

            // Unlike getFieldSumB, a DBNull from MAX over no rows is returned as it is, so callers
            // must test for both null and DBNull, as getFieldMax does.
            return result;
        }

        /// <summary>
        /// 获得从结尾处一致且递增的值。
        /// </summary>
        /// <param name="tableName"></param>
        /// <param name="fieldName"></param>
        /// <returns></returns>
        public object getMaxSN(string tableName, string fieldName, string prefix)
        {
            if (str2Sql(tableName) != tableName || str2Sql(fieldName) != fieldName)
            {
                info = "The argument contains an invalid character and execution cannot continue";
                return null;
            }

            object result;
            SqlAgent myCommandText = new SqlAgent();
            // Only the LIKE prefix condition applies here; unlike getFieldMaxB, this agent's own
            // conditions are not carried over.
            myCommandText.addSelect("max(" + fieldName + ") as maxValue");
            // Prefix AB becomes the pattern AB%, which matches AB001 and AB002 but not XAB001, so
            // MAX returns AB002. On a text column MAX compares characters, so AB9 ranks above AB10
            // unless the numbers are zero-padded. Only tableName and fieldName go through the
            // str2Sql test.
            myCommandText.addConditionB(fieldName, prefix + "%", CompareType.like, LogicType.and, "Consistent prefix");
            myCommandText.objectName = tableName;

            SuccessFailResult myIsOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(myCommandText.createSelect(), connection as SqlConnection);
            myCommand.CommandType = CommandType.Text;
            mConnectionManager.bindTransactionIfExist(myCommand);

            try
            {
                result = myCommand.ExecuteScalar();
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("getMaxSN fail", ex, myCommand.CommandText);
                throw myException;
            }
            finally
            {
                if (myIsOpen.mResult == EMSuccessFail.缺省)
                    dbExecuteEnd(false);
            }

            // DBNull comes back when no value matches the prefix.
            return result;
        }


        #endregion

        #region 获取对象属性信息
        /// <summary>
        /// 获取满足当前查询条件的记录数。
        /// </summary>
        /// <returns></returns>
        public override int getCount()
        {
            int count = 0;


            SqlAgent myCmdText = new SqlAgent();
            myCmdText.addSelect("count(*) as countNum");
            myCmdText.conditions = conditions;
            // Unlike the sum and max helpers, the count also carries the grouping and the extra
            // where text, so it counts exactly what the agent's select would return.
            myCmdText.groupList = groupList;
            myCmdText.whereAppend = whereAppend;
            myCmdText.objectName = objectName;

            string sqlText = myCmdText.createSelect();
            // With a GROUP BY, the inner count(*) yields one row per group, and ExecuteScalar
            // would read only the first group's count. Wrapping it counts the groups instead:
            // three groups give 3. SQL Server requires the alias t1 on the derived table.
            if (myCmdText.groupList != null && myCmdText.groupList.Count > 0)//如果有Group将构造一个子查询
            {
                string strCommandText = @"select count(*) as count1 from ({0}) as t1";
                sqlText = string.Format(strCommandText, sqlText);
            }

            SuccessFailResult isOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(sqlText, connection as SqlConnection);
            myCommand.CommandType = CommandType.Text;
            mConnectionManager.bindTransactionIfExist(myCommand);
            try
            {
                // Convert.ToInt32 turns a null scalar into 0. The outer count(*) has no GROUP BY,
                // so it returns one row even when nothing matches.
                count = Convert.ToInt32(myCommand.ExecuteScalar());
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("getCount fail:"+ex.Message, ex, sqlText);
                throw myException;
            }
            finally
            {
                if (isOpen.mResult == EMSuccessFail.缺省)
                    dbExecuteEnd(false);
            }

            return count;
        }
        #endregion

        /// <summary>
        /// 分页读取(当前设计模式下,因为已经获得了DB连接故只能自行管理连接的打开和关闭,所以对于数据库的打开判断进行强制的关闭)
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public SqlDataReader readPage(string tableName)
        {
            // objectName is set on the agent itself, so later calls keep targeting tableName.
            objectName = tableName;
            // The as cast gives null, rather than an exception, when the reader is not a
            // SqlDataReader.
            return readPage() as SqlDataReader;
        }


        /// <summary>
        /// 执行数据不分页读取(当前设计模式下,因为已经获得了DB连接故只能自行管理连接的打开和关闭,所以对于数据库的打开判断进行强制的关闭)
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public SqlDataReader read(string tableName)
        {
            objectName = tableName;
            return getReader().throwIfFalseOrNothing().mValue as SqlDataReader;
        }


        /// <summary>
        /// 查询数据库（应用select语句，返回记录集）
        /// </summary>
        /// <param name="pSql">查询命令</param>
        /// <returns>查询结果集</returns>
        protected override object executeSclar(string pSql)
        {
            // An empty statement is refused before dbExecuteBegin, so nothing is opened for it.
            if (pSql.Length == 0)
            {
                throw new DBProxyException("Execution statements cannot be empty.");
            }
            SuccessFailResult isOpen = dbExecuteBegin();

            SqlCommand mCommand = new SqlCommand(pSql, connection as SqlConnection);
            // A value of zero or less keeps the SqlCommand default of 30 seconds; a positive
            // mCommandTimeout, in seconds, replaces it. The other execute methods follow the same
            // rule.
            if (mCommandTimeout > 0)
            {
                mCommand.CommandTimeout = mCommandTimeout;
            }

            mConnectionManager.bindTransactionIfExist(mCommand);

            try
            {
                // ExecuteScalar returns the first column of the first row, null when there are no
                // rows, and DBNull for a SQL NULL; extra rows and columns are ignored.
                return mCommand.ExecuteScalar();
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("executeSclar fail:"+ex.Message, ex, pSql);
                throw myException;
            }
            finally
            {
                if (isOpen.mResult==EMSuccessFail.缺省)
                dbExecuteEnd(false);
            }
        }
        
        /// <summary>
        /// 查询数据库（应用select语句，返回记录集）
        /// </summary>
        /// <param name="strSelectSql">查询命令</param>
        /// <returns>查询结果集</returns>
        protected override DataSet executeSelectDS(string strSelectSql)
        {
            SuccessFailResult myIsOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(strSelectSql, connection as SqlConnection);
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            mConnectionManager.bindTransactionIfExist(myCommand);

            try
            {
                SqlDataAdapter adapter = new SqlDataAdapter(myCommand);
                // Fill adds a table named objectName to the agent's own dataSet, or adds rows to
                // that table if it already exists. It returns the count of rows added or
                // refreshed, which is kept in affectedRecord.
                affectedRecord = adapter.Fill(dataSet, objectName);
                return dataSet;
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("executeSelectDS fail", ex, strSelectSql);
                throw myException;
            }
            finally
            {
                if (myIsOpen.mResult == EMSuccessFail.缺省)
                    dbExecuteEnd(false);
            }
        }

        /// <summary>
        /// 查询数据库（应用select语句，返回记录集）
        /// </summary>
        /// <param name="ds1"></param>
        /// <param name="sql"></param>
        protected override void executeSelectToDS(DataSet ds1, string sql)
        {
            SuccessFailResult myIsOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(sql, connection as SqlConnection);
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            mConnectionManager.bindTransactionIfExist(myCommand);

            SqlDataAdapter myAdapter = new SqlDataAdapter(myCommand);
            try
            {
                // This is the same Fill as executeSelectDS, but into the caller's ds1, which is
                // why nothing is returned; ds1 stays the caller's.
                affectedRecord = myAdapter.Fill(ds1, objectName);
                return;
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("executeSelectToDS fail", ex, sql);
                throw myException;
            }
            finally
            {
                // The adapter and command do not outlive the call, so they are released here; the
                // connection is left to dbExecuteEnd.
                myAdapter.Dispose();
                myCommand.Dispose();
                if (myIsOpen.mResult==EMSuccessFail.缺省)
                dbExecuteEnd(false);
            }
        }

        /// <summary>
        /// 查询数据库（应用select语句，返回记录集）
        /// </summary>
        /// <param name="sql">查询命令</param>
        /// <returns>查询结果集</returns>
        protected override DataTable executeSelect(string sql)
        {
            SuccessFailResult myIsOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(sql, connection as SqlConnection);
            mConnectionManager.bindTransactionIfExist(myCommand);
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            SqlDataAdapter myAdapter = new SqlDataAdapter(myCommand);
            // A new DataTable named after objectName is made on each call, so rows from earlier
            // results are never mixed in.
            DataTable myTable = new DataTable(objectName);
            try
            {
                affectedRecord = myAdapter.Fill(myTable);
                return myTable;
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("executeSelect fail", ex, sql);
                throw myException;
            }
            finally
            {
                myAdapter.Dispose();
                myCommand.Dispose();
                if (myIsOpen.mResult==EMSuccessFail.缺省)
                dbExecuteEnd(false);
            }
        }

        protected override string executeSelectToTable(DataTable table1, string sql)
        {
            SuccessFailResult myIsOpen = dbExecuteBegin();

            SqlCommand myCommand = new SqlCommand(sql, connection as SqlConnection);
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            mConnectionManager.bindTransactionIfExist(myCommand);

            SqlDataAdapter myAdapter = new SqlDataAdapter(myCommand);
           
            if (table1 == null)
            {
                table1 = new DataTable(objectName);
            }
            else 
            {
                // Fill adds rows to whatever the table already holds. Clearing first keeps rows
                // from an earlier query out of the result, while the columns already defined stay.
                table1.Clear();//执行前须要应用该语句．
            }
            try
            {
                affectedRecord = myAdapter.Fill(table1);
                // An empty string signals success; errors are thrown rather than returned as text.
                return string.Empty;
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("executeSelectToTable fail", ex, sql);
                throw myException;
            }
            finally
            {
                myAdapter.Dispose();
                myCommand.Dispose();
                // Here the end call depends on isTrue() of the begin result, not on the 缺省
                // comparison used by the methods above.
                if (myIsOpen.isTrue())
                dbExecuteEnd(false);
            }
        }

        #region 程序级自增长ID
        /// <summary>
        /// 获取最后一次生成用于自增长字段的值。
        /// </summary>
        protected override SuccessFailResult<object> getIdentityValue()
        {
            SuccessFailResult isOpen = dbExecuteBegin();
            StringBuilder mySqlString = new StringBuilder();
            // @@IDENTITY is the last identity made in this connection's session, so inserts from
            // other sessions do not change it.
            mySqlString.Append("select ").Append("@@IDENTITY");

            SqlCommand myCommand = new SqlCommand(mySqlString.ToString(), connection as SqlConnection);
            myCommand.CommandType = CommandType.Text;

            mConnectionManager.bindTransactionIfExist(myCommand);
            try
            {
                // The value is also kept in myIdentityResult. @@IDENTITY is typed numeric(38,0),
                // so SqlClient returns a decimal, or DBNull if this session has not yet inserted
                // an identity row.
                myIdentityResult = myCommand.ExecuteScalar();
                return SuccessFailResult<object>.createSuccess(myIdentityResult);
            }
            catch (Exception ex)
            {
                // Unlike the query methods, a failure is returned as an exception-fail result
                // rather than thrown, so the caller must check the result.
                DBProxyException myException = new DBProxyException("GetIdentity fail", ex, mySqlString.ToString());
                return SuccessFailResult<object>.createExceptionFail(myException);
            }
            finally
            {
                if (isOpen.isTrue()) 
                    dbExecuteEnd(false);
            }
        }
        #endregion

        #region 执行存储过程
        /// <summary>
        /// 执行存储过程 (返回存储过程执行结果)
        /// </summary>
        /// <param name="spName">存储过程名称</param>
        /// <param name="param">存储过程参数数组</param>
        /// <returns>存储过程执行结果</returns>
        public object executeSP(string spName, SqlParameter[] param)
        {
            SuccessFailResult isOpen = dbExecuteBegin();

            object result;
            //以下开始正题－〉
            SqlCommand myCommand = new SqlCommand(spName, connection as SqlConnection);
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            mConnectionManager.bindTransactionIfExist(myCommand);
            // StoredProcedure makes SqlClient treat spName as the procedure's name, so no EXEC
            // text or parameter placeholders are needed.
            myCommand.CommandType = CommandType.StoredProcedure;

            string returnName = "@RETURN_VALUE";
            bool foundReturn = false;
            // Every supplied parameter is added. Only the first one marked ReturnValue is
            // remembered, and its name decides where the result is read from.
            if (param != null && param.Length > 0)
            {
                foreach (SqlParameter variable in param)
                {
                    // A SqlParameter can belong to only one command's collection at a time, so the
                    // same array cannot be added to another command while this one holds it.
                    myCommand.Parameters.Add(variable);
                    if (!foundReturn && variable.Direction == ParameterDirection.ReturnValue)
                    {
                        returnName = variable.ParameterName;
                        foundReturn = true;
                    }
                }
            }
            if (!foundReturn)
            {
                // When no ReturnValue parameter was supplied, a Variant @RETURN_VALUE is added so
                // the RETURN status can still be read: RETURN 5 gives 5, and a procedure with no
                // RETURN gives 0.
                myCommand.Parameters.Add(returnName, SqlDbType.Variant).Direction = ParameterDirection.ReturnValue;
            }

            try
            {
                // Once ExecuteNonQuery completes, the output and return parameters hold their
                // values, including those in the caller's array. Any result sets are discarded.
                myCommand.ExecuteNonQuery();
                result = myCommand.Parameters[returnName].Value;
            }
            catch (Exception ex)
            {
                DBProxyException myException = new DBProxyException("executing the stored procedure fail", ex, spName);
                throw myException;
            }
            finally
            {
                if (isOpen.isTrue()) 
                    dbExecuteEnd(false);
            }

            return result;
        }
        #endregion

        #region 连接管理

        /// <summary>
        /// 依据参数自动建立连接对象
        /// </summary>
        /// <param name="pConnectionString"></param>
        public SuccessFailResult createConnectionManager(string pConnectionString)
        {
            // A manager with an active transaction or an open connection is not replaced. The
            // transaction check comes first, so when both hold, the transaction message is
            // returned. A refusal is reported in the result, not thrown.
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mHaveActiveTransaction)
                {
                    return SuccessFailResult.createFailResult("A transaction is being executed and cannot be changed");
                }
                else if (mConnectionManager.mConnectionIsOpen)
                {
                    return SuccessFailResult.createFailResult("The active database connection cannot be changed");
                }
            }
            _ConnectionManager = new ConnectionManager(SupportDb.sqlServer, pConnectionString);
            return SuccessFailResult.mSuccess;
        }

        /// <summary>
        /// 依据参数自动建立连接对象
        /// </summary>
        /// <param name="pConnection"></param>
        public SuccessFailResult createConnectionManager(DbConnection pConnection)
        {
            // Same guard as the string overload; here the new manager wraps an existing
            // connection.
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mHaveActiveTransaction)
                {
                    return SuccessFailResult.createFailResult("A transaction is being executed and cannot be changed");
                }
                else if (mConnectionManager.mConnectionIsOpen)
                {
                    return SuccessFailResult.createFailResult("The active database connection cannot be changed");
                }
            }
            _ConnectionManager = new ConnectionManager(SupportDb.sqlServer, pConnection);
            return SuccessFailResult.mSuccess;
        }

        /// <summary>
        /// 依据参数自动建立连接对象
        /// </summary>
        /// <param name="pTransaction"></param>
        public SuccessFailResult createConnectionManager(DbTransaction pTransaction)
        {
            // Same guard, applied before a manager is built from pTransaction.
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mHaveActiveTransaction)
                {
                    return SuccessFailResult.createFailResult("A transaction is being executed and cannot be changed");
                }
                else if (mConnectionManager.mConnectionIsOpen)
                {
                    return SuccessFailResult.createFailResult("The active database connection cannot be changed");
                }
            }
            _ConnectionManager = new ConnectionManager(SupportDb.sqlServer, pTransaction);
            return SuccessFailResult.mSuccess;
        }

        #endregion
    }
}
