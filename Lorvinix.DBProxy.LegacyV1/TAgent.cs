/*
 * Implements the shared SQL execution layer of a database agent over whichever ADO.NET provider
 * the six type arguments name. It creates provider commands and data adapters with new() and runs
 * them on the connection held by the base class. The methods that build commands bracket their
 * work between a begin call (connectionBegin or dbExecuteBegin) and the matching end call in a
 * finally block, running the end only when the begin succeeded. They also bind any open
 * transaction from mConnectionManager to each command before it runs. Many public methods report
 * outcomes as SuccessFailResult values, with WR variants feeding the plain and Async variants.
 * Insert identities flow from executeNonQuery through autoCheckAndGetIdentity and getIdentity into
 * myIdentityResult, with getIdentityValue as a hook for subclasses.
 */
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using MySql.Data.MySqlClient;
using System;
using System.Data;
using System.Data.Common;
using System.Threading;
using System.Threading.Tasks;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 数据库代理访问程序集基类
    /// </summary>
    /// <typeparam name="tCommand"></typeparam>
    /// <typeparam name="tConnection"></typeparam>
    /// <typeparam name="tDataAdapter"></typeparam>
    /// <typeparam name="tTransaction"></typeparam>
    /// <typeparam name="tDataReader"></typeparam>
    /// <typeparam name="tException"></typeparam>
    public abstract class TAgent<tCommand, tConnection, tDataAdapter, tTransaction, tDataReader, tException> : DBAgent
        where tCommand : DbCommand, IDbCommand, new()
        where tConnection : DbConnection, IDbConnection, new()
        where tDataAdapter : DbDataAdapter, IDbDataAdapter, new()
        where tTransaction : DbTransaction, IDbTransaction
        where tDataReader : DbDataReader, IDataReader
        where tException : DbException
    {
        /// <summary>
        /// 通过SQL获取相应的DbCommand
        /// </summary>
        /// <param name="pSql"></param>
        /// <returns></returns>
        protected abstract tCommand getCommand(string pSql, DbConnection pConnection);
        /// <summary>
        /// Stores only the database type and creates no connection manager, unlike the two-argument
        /// constructor. getCountWR builds helpers through Activator.CreateInstance(GetType()), so a
        /// derived agent needs a public parameterless constructor for that path.
        /// </summary>
        public TAgent(SupportDb pDBType)
        {
            mDBType = pDBType;
        }

        /// <summary>
        /// 使用指定的连接字符串、数据库类型初始化对象
        /// </summary>
        /// <param name="pConnectionString"></param>
        /// <param name="pDBType"></param>
        public TAgent(string pConnectionString, SupportDb pDBType)
            : this(pDBType)
        {
            // Creates the connection manager that the methods below use to bind transactions to
            // their commands and to commit or roll back.
            createConnectionManager(pDBType, pConnectionString);
        }

        /// <summary>
        /// 使用事务将MySQLList中的SQL语句依次执行
        /// </summary>
        /// <returns></returns>      
        public override SuccessFailResult executeMySqlList(bool pClearSqlString = false, bool disableTran = false)
        {
            try
            {
                // The upgradeable read lock, waited for up to 60 seconds, keeps the statement list
                // from being changed by other writers during the run. It still lets this thread
                // take the write lock later to clear the list. A timeout returns a failure without
                // touching the database.
                if (!mSqlListRWLock.TryEnterUpgradeableReadLock(60000))
                {
                    return SuccessFailResult.createFail("Enter mSqlListRWLock lock timeout");
                }
                try
                {
                    // An empty list is reported as do-nothing rather than failure, and no
                    // connection work is started.
                    if (mySqlList.Count == 0)
                    {
                        info = "Execution statements cannot be empty";
                        return SuccessFailResult.createDoNothing(info);
                    }

                    // A failed open is thrown so the outer catch turns it into a failed result;
                    // lDBExeRes also decides in the finally whether dbExecuteEnd must run.
                    var lDBExeRes = dbExecuteBegin().throwIfFalse();
                    {
                        var lCommon = new tCommand();
                        lCommon.Connection = connection as tConnection;
                        // A zero or negative configured timeout falls back to 30 seconds.
                        lCommon.CommandTimeout = mCommandTimeout <= 0 ? 30 : mCommandTimeout;
                        // With disableTran set, the command is not bound to a transaction and
                        // neither commit nor rollback is called, so each statement stands on its
                        // own.
                        if (!disableTran)
                        {
                            //绑定事务
                            mConnectionManager.bindTransactionIfExist(lCommon);
                        }
                        lCommon.CommandType = CommandType.Text;
                        string lInternelSql = string.Empty;
                        string lCurSql = string.Empty;
                        try
                        {
                            // Starts as do-nothing. Each statement's result is added as a
                            // sub-item, and trueNext sums the affected-row count of each
                            // successful statement into mValue. For three statements affecting 2,
                            // 0 and 5 rows, the total is 7.
                            var pResult = SuccessFailResult.createDoNothing();
                            foreach (string sqlItem in mySqlList)
                            {
                                // Kept so the failure result can carry the text of the statement
                                // that was running.
                                lCurSql = sqlItem;
                                pResult.addSubItem(executeSqlStringInternel(sqlItem, lCommon, false).trueNext(x => pResult.mValue += x.mValue));
                            }
                            // Commit happens after all statements have run, before the collected
                            // sub-results are checked.
                            if (!disableTran)
                                mConnectionManager.commitTransaction();
                            affectedRecord = pResult.mValue;
                            // Throws when no statement succeeded, which sends control to the catch
                            // and its rollback call. One success among several statements is
                            // enough to pass.
                            pResult.collectSubItemListAnySuccess().throwIfFalse();
                            if (pClearSqlString)
                            {
                                // Clearing needs the write lock, taken as an upgrade of the lock
                                // held above. If the lock is not obtained within 30 seconds, the
                                // list is kept and the result is still returned.
                                if (mSqlListRWLock.TryEnterWriteLock(30000))
                                {
                                    try
                                    {
                                        mySqlList.Clear();
                                    }
                                    finally
                                    {
                                        mSqlListRWLock.ExitWriteLock();
                                    }
                                }
                            }
                            return pResult;
                        }
                        catch (Exception ex)
                        {
                            if (!disableTran)
                                mConnectionManager.rollbackTransaction();
                            // The statement that was running when the exception occurred is passed
                            // along with it.
                            return DBProxyResult<int>.createFail("executeSqlString fail", ex, lCurSql);
                        }
                        finally
                        {
                            // If dbExecuteEnd fails, it throws from this finally, replacing the
                            // pending return value, and the exception reaches the outer catch.
                            if (lDBExeRes.isTrue())
                                dbExecuteEnd().throwIfFalse();
                        }
                    }
                }
                finally
                {
                    // Released last, after the connection work and any clearing are finished.
                    mSqlListRWLock.ExitUpgradeableReadLock();
                }
            }
            catch (Exception ex)
            {
                // Lock, open and close failures all end here as a result built from the exception.
                return SuccessFailResult.createResultByException(ex);
            }
        }

        /// <summary>
        /// 返回查询条件内数据的数目
        /// </summary>
        /// <returns></returns>
        public override int getCount()
        {
            // Unlike getCountWR, a failure here throws instead of returning a failed result.
            return getCountWR().throwIfFalse().mValue;
        }

        /// <summary>
        /// 返回查询条件内数据的数目
        /// </summary>
        /// <returns></returns>
        public override SuccessFailResult<int> getCountWR()
        {
            var count = 0;
            var lType = GetType();
            // A new agent of the same runtime type only composes the count query; it shares this
            // agent's conditions and objectName but runs nothing itself. It is created before the
            // try, so a failure to construct it is not converted into a failed result.
            TAgent<tCommand, tConnection, tDataAdapter, tTransaction, tDataReader, tException> helper = (TAgent<tCommand, tConnection, tDataAdapter, tTransaction, tDataReader, tException>)Activator.CreateInstance(GetType());
            try
            {
                var lFuncResult = connectionBegin().throwIfFalse();
                try
                {
                    // The helper builds a select of count(*) as countNum over objectName under the
                    // same conditions. That text is then run on this agent's connection.
                    helper.addSelect("count(*) as countNum");
                    helper.conditions = conditions;
                    helper.objectName = objectName;
                    var lFuncResult2 = helper.createSelectWR().throwIfFalseOrNothing();
                    tCommand myCommand = getCommand(lFuncResult2.mValue, connection);
                    myCommand.CommandType = CommandType.Text;

                    // Without a positive configured timeout, the provider's default is kept rather
                    // than the 30 seconds used in other methods.
                    if (mCommandTimeout > 0)
                    {
                        myCommand.CommandTimeout = mCommandTimeout;
                    }
                    //绑定事务
                    mConnectionManager.bindTransactionIfExist(myCommand);

                    // ExecuteScalar returns the first column of the first row, which here is the
                    // count itself.
                    count = Convert.ToInt32(myCommand.ExecuteScalar());
                    return SuccessFailResult<int>.createSuccess(count);
                }
                finally
                {
                    // connectionEnd runs only when connectionBegin succeeded, so each begin is
                    // paired with exactly one end.
                    if (lFuncResult.isTrue())
                        connectionEnd(false);
                }
            }
            catch (Exception ex)
            {
                // The message is also left in info for callers that read it after the call.
                info = "An error occurred while returning the number of records:" + ex.Message;
                return SuccessFailResult<int>.createExceptionFail(info, ex);
            }
        }

        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
            // The "s" format writes yyyy-MM-ddTHH:mm:ss with no fraction or zone, and style 126
            // makes CONVERT read that ISO 8601 text. Milliseconds are therefore dropped: a value
            // 250 ms past a second is sent as that whole second.
            return " CONVERT(datetime,'" + pDateTime.ToString("s") + "',126)";
        }

        /// <summary>
        /// 返回关闭连接的DataReader
        /// </summary>
        /// <param name="strReader"></param>
        /// <returns></returns>
        public override DbDataReader executeReader(string strReader)
        {
            try
            {
                // Any failure, including a failed open, is swallowed and becomes null, so callers
                // must check for null before reading.
                return executeReaderWR(strReader).throwIfFalseOrNothing().mValue;
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>
        /// Asynchronously executes a reader query.
        /// </summary>
        /// <param name="strReader">Reader query.</param>
        public override Task<SuccessFailResult<DbDataReader>> executeReaderAsync(string strReader, CancellationToken pCancellationToken)
        {
            try
            {
                // Task.Run checks the token only before the work starts; executeReaderWR itself
                // does not receive it.
                return Task.Run(() => executeReaderWR(strReader)
                , pCancellationToken);
            }
            catch (OperationCanceledException)
            {
                return Task.FromResult(SuccessFailResult<DbDataReader>.createFail("Operation executeReaderAsync was canceled"));
            }
            catch (Exception ex)
            {
                return Task.FromResult(SuccessFailResult<DbDataReader>.createResultByException(ex));
            }
        }

        public override Task<SuccessFailResult<DbDataReader>> executeReaderAsync(string strReader)
        {
            try
            {
                // Runs executeReaderWR on the thread pool with no means of cancellation.
                return Task.Run(() => executeReaderWR(strReader));
            }
            catch (Exception ex)
            {
                return Task.FromResult(SuccessFailResult<DbDataReader>.createResultByException(ex));
            }
        }

        public override SuccessFailResult<DbDataReader> executeReaderWR(string strReader)
        {
            System.Data.CommandBehavior behavior = System.Data.CommandBehavior.Default;
            try
            {
                // connectionBegin receives behavior by ref and may change it. When it comes back
                // as CloseConnection, closing the reader later also closes the connection.
                var lFuncResult = connectionBegin(ref behavior).throwIfFalse();
                try
                {
                    var com = new tCommand();
                    com.CommandTimeout = mCommandTimeout > 0 ? mCommandTimeout : 30;
                    com.CommandText = strReader;
                    com.Connection = connection as tConnection;
                    com.CommandType = CommandType.Text;

                    //绑定事务
                    mConnectionManager.bindTransactionIfExist(com);

                    // The reader stays open after this method returns; the caller owns it and must
                    // close it, for example through closeReader or Dispose(IDataReader).
                    tDataReader rd = com.ExecuteReader(behavior) as tDataReader;
                    if (behavior == System.Data.CommandBehavior.CloseConnection)
                    {
                        // Sets a flag on the connection manager marking that this connection was
                        // handed to a reader opened with CloseConnection.
                        mConnectionManager.mCloseConnectionByReader = true;
                    }
                    return SuccessFailResult<DbDataReader>.createSuccess(rd);
                }
                finally
                {
                    if (lFuncResult.isTrue())
                        connectionEnd(false);
                }
            }
            catch (Exception eee)
            {
                return SuccessFailResult<DbDataReader>.createResultByException("executeReader (" + strReader + ") fail", eee);
            }
        }

        /// <summary>
        /// 执行sql，返回影响的数目
        /// </summary>
        /// <returns>记录数目</returns>
        public override SuccessFailResult executeNonQuery(string strSql, bool pReturnIdentity = false)
        {
            // Null, empty or whitespace SQL returns do-nothing before any connection is opened.
            if (string.IsNullOrWhiteSpace(strSql))
                return SuccessFailResult.createDoNothing("The execution sql cannot be empty.");
            try
            {
                var lDBExeRes = connectionBegin().throwIfFalse();
                try
                {
                    if (pReturnIdentity)
                    {
                        // When an identity is requested, the table must have an identity field;
                        // otherwise the statement is not run at all.
                        if (haveAndGetIdenityField().isFalseOrNothing())
                        {
                            return SuccessFailResult.createFail("No identity field found");
                        }
                    }
                    tCommand com = new tCommand();
                    com.CommandTimeout = mCommandTimeout > 0 ? mCommandTimeout : 30;
                    com.CommandText = strSql;
                    com.Connection = connection as tConnection;
                    //绑定事务
                    mConnectionManager.bindTransactionIfExist(com);

                    // Cleared first so that a failed or non-insert run does not leave an earlier
                    // statement's identity in place.
                    myIdentityResult = null;
                    var lExeRes = executeSqlStringInternel(strSql, com).throwIfFalse();
                    if (lExeRes.isTrue())
                    {
                        // The identity lookup runs only after a true execution. If reading the
                        // identity fails, the whole call becomes a failure even though the
                        // statement has already run.
                        autoCheckAndGetIdentity(strSql, pReturnIdentity).throwIfFalse();
                    }
                    // affectedRecord mirrors the returned count for callers that read the
                    // property.
                    affectedRecord = lExeRes.mValue;
                    return lExeRes;
                }
                finally
                {
                    // If connectionEnd fails, it throws from the finally and the returned result
                    // is replaced by the catch's failed one.
                    if (lDBExeRes.isTrue())
                        connectionEnd(false).throwIfFalse();
                }
            }
            catch (Exception efe)
            {
                return SuccessFailResult.createResultByException("Execute sql [" + strSql + "] failed", efe);
            }
        }

        /// <summary>
        /// Asynchronously executes a statement that does not return results
        /// </summary>
        /// <param name="strSql"></param>
        /// <param name="pReturnIdentity"></param>
        /// <returns></returns>
        public override Task<SuccessFailResult> executeNonQueryAsync(string strSql, bool pReturnIdentity = false, int pTimeoutSecond = 30)
        {
            if (string.IsNullOrWhiteSpace(strSql))
                return Task.FromResult(SuccessFailResult.createDoNothing("The execution sql cannot be empty."));
            var lCancelTokenSource = new CancellationTokenSource();
            // pTimeoutSecond becomes a token that is cancelled after that many seconds, 30 by
            // default, and is handed to the token overload below.
            lCancelTokenSource.CancelAfter(TimeSpan.FromSeconds(pTimeoutSecond));

            return executeNonQueryAsync(strSql, pReturnIdentity, lCancelTokenSource.Token);
        }

        /// <summary>
        /// Asynchronously executes a statement that does not return results
        /// </summary>
        /// <param name="strSql"></param>
        /// <param name="pReturnIdentity"></param>
        /// <returns></returns>
        public override Task<SuccessFailResult> executeNonQueryAsync(string strSql, bool pReturnIdentity = false, CancellationToken pCancellationToken = default(CancellationToken))
        {
            try
            {
                // Task.Run checks the token only before starting; once executeNonQuery is running,
                // it continues to the end regardless of cancellation.
                return Task.Run(() => executeNonQuery(strSql, pReturnIdentity), pCancellationToken);
            }
            catch (OperationCanceledException)
            {
                return Task.FromResult(SuccessFailResult.createFail("Operation executeNonQueryAsync was canceled"));
            }
            catch (Exception ex)
            {
                return Task.FromResult(SuccessFailResult.createResultByException(ex));
            }
        }


        /// <summary>
        /// 取得最后插入的自动编号的值,每个子类重载这个方法来实现相应的取得自动编号的方法。
        /// </summary>
        /// <returns></returns>
        protected virtual SuccessFailResult<object> getIdentityValue()
        {
            // The default do-nothing result makes getIdentity fall back to its max() query; a
            // subclass returns a true result to supply the value directly.
            return SuccessFailResult<object>.mDoNothing;
        }

        /// <summary>
        /// 检查SQL，如果是插入语句且需要返回自动编号，则取得最后产生的自动编号
        /// </summary>
        /// <param name="strSql"></param>
        public SuccessFailResult<object> autoCheckAndGetIdentity(string strSql, bool pReturnIdentity = false)
        {
            try
            {
                // The first of three gates, each returning do-nothing: no identity requested, no
                // INSERT in the text, or no identity field for the table.
                if (!pReturnIdentity)
                {
                    return SuccessFailResult<object>.mDoNothing;
                }
                // The check is a case-insensitive substring test, so any statement containing
                // INSERT anywhere in its text passes this gate.
                if (!strSql.ToUpper().Contains("INSERT"))
                {
                    return SuccessFailResult<object>.mDoNothing;
                }
                var lResult = haveAndGetIdenityField();
                if (lResult.isFalseOrNothing())
                {
                    return SuccessFailResult<object>.mDoNothing;
                }
                // On success, the identity is kept in myIdentityResult as well as returned.
                return getIdentity().trueNext(p => myIdentityResult = p.mValue);
            }
            catch (Exception ex)
            {
                return SuccessFailResult<object>.createResultByException(ex);
            }
        }

        /// <summary>
        /// Asynchronously executes autoCheckAndGetIdentity
        /// </summary>
        /// <param name="strSql"></param>
        /// <param name="pReturnIdentity"></param>
        /// <returns></returns>
        protected Task<SuccessFailResult<object>> autoCheckAndGetIdentityAsync(string strSql, bool pReturnIdentity = false)
        {
            try
            {
                // Wraps the synchronous check on the thread pool; errors inside it are already
                // turned into results by its own catch.
                return Task.Run(() => autoCheckAndGetIdentity(strSql, pReturnIdentity));
            }
            catch (OperationCanceledException)
            {
                return Task.FromResult(SuccessFailResult<object>.createFail("Operation autoCheckAndGetIdentityAsync was canceled"));
            }
            catch (Exception ex)
            {
                return Task.FromResult(SuccessFailResult<object>.createResultByException(ex));
            }
        }

        /// <summary>
        /// 返回满足查询条件数据库中的一条记录的指定字段的值
        /// </summary>
        /// <param name="pFieldName"></param>
        /// <returns></returns>
        public override object readValue(string pFieldName)
        {
            tDataReader lReader = null;
            try
            {
                // A failed or empty reader result throws. There is no catch here, so the exception
                // leaves readValue after the finally closes whatever reader was obtained.
                var lReaderResult = getReader().throwIfFalseOrNothing();
                lReader = lReaderResult.mValue as tDataReader;
                if (lReader != null && lReader.HasRows)
                {
                    // Only the first row is read, and HasRows guarantees that row exists.
                    // GetOrdinal throws if no column is named pFieldName.
                    lReader.Read();
                    object lFieldVal = lReader.GetValue(lReader.GetOrdinal(pFieldName));
                    return lFieldVal;
                }
                // Null means no rows, or a reader that is not a tDataReader; a database NULL comes
                // back as DBNull.Value instead.
                return null;
            }
            finally
            {
                closeReader(lReader);
            }
        }


        /// <summary>
        /// Execute a SQL query that returns a single value.
        /// This does not return a DataRow.
        /// </summary>
        /// <param name = "pSql" > The SQL query that returns a single value.</param>
        /// <returns>The value as an object.</returns>
        protected override object executeSclar(string pSql)
        {
            // An empty statement throws DBProxyException. Unlike the WR methods, this method lets
            // failures propagate as exceptions.
            if (pSql.Length == 0)
            {
                throw new DBProxyException("Execution statements cannot be empty.");
            }
            var lExeRes = dbExecuteBegin();

            tCommand myCommand = new tCommand();
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            myCommand.CommandText = pSql;
            myCommand.Connection = connection as tConnection;
            //绑定事务
            mConnectionManager.bindTransactionIfExist(myCommand);
            try
            {
                // Returns the first column of the first row, or null when the query yields no
                // rows.
                return myCommand.ExecuteScalar();
            }
            finally
            {
                // dbExecuteEnd runs only when the begin result was success, matching the isTrue
                // checks in the other methods.
                if (lExeRes.mResult == EMSuccessFail.success)
                    dbExecuteEnd();
            }
        }

        /// <summary>
        /// 返回执行查询语句得到的DataTable
        /// </summary>
        /// <returns>返回结果数据集</returns>
        protected override DataTable executeSelect(string sql)
        {
            var lExeRes = dbExecuteBegin();

            tCommand myCommand = new tCommand();
            myCommand.CommandText = sql;
            myCommand.Connection = connection as tConnection;
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            //绑定事务
            mConnectionManager.bindTransactionIfExist(myCommand);

            tDataAdapter lAdater = new tDataAdapter();
            lAdater.SelectCommand = myCommand;
            // The new table takes its name from createFrom().
            DataTable dtRet = new DataTable(createFrom());
            try
            {
                // Fill returns the number of rows added, which is stored in affectedRecord.
                affectedRecord = lAdater.Fill(dtRet);
                return dtRet;
            }
            finally
            {
                lAdater.Dispose();
                myCommand.Dispose();
                if (lExeRes.mResult == EMSuccessFail.success)
                    dbExecuteEnd();
            }
        }

        protected override DataSet executeSelectDS(string pSql)
        {
            var lExeRes = dbExecuteBegin();

            tCommand myCommand = new tCommand();
            myCommand.CommandText = pSql;
            myCommand.Connection = connection as tConnection;
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            //绑定事务
            mConnectionManager.bindTransactionIfExist(myCommand);
            try
            {
                tDataAdapter adapter = new tDataAdapter();
                adapter.SelectCommand = myCommand;
                // Fills the agent's own dataSet, under a table named by createFrom(), and returns
                // that same DataSet object, so repeated calls add rows to one shared object.
                affectedRecord = adapter.Fill(dataSet, createFrom());
                return dataSet;
            }
            finally
            {
                if (lExeRes.mResult == EMSuccessFail.success)
                    dbExecuteEnd();
            }
        }

        protected override void executeSelectToDS(DataSet pDS, string pSql)
        {
            var lExeRes = dbExecuteBegin();
            tCommand myCommand = new tCommand();
            myCommand.CommandText = pSql;
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            myCommand.Connection = connection as tConnection;
            //绑定事务
            mConnectionManager.bindTransactionIfExist(myCommand);

            tDataAdapter lAdapter = new tDataAdapter();
            lAdapter.SelectCommand = myCommand;
            try
            {
                // Rows go into the caller's DataSet under the table named by createFrom(). An
                // existing table of that name receives the new rows alongside its old ones.
                affectedRecord = lAdapter.Fill(pDS, createFrom());
            }
            finally
            {
                lAdapter.Dispose();
                myCommand.Dispose();
                if (lExeRes.mResult == EMSuccessFail.success)
                    dbExecuteEnd();
            }
        }

        protected override string executeSelectToTable(DataTable pTable, string pSql)
        {
            var lExeRes = dbExecuteBegin();
            tCommand myCommand = new tCommand();
            myCommand.CommandText = pSql;
            if (mCommandTimeout > 0)
            {
                myCommand.CommandTimeout = mCommandTimeout;
            }
            myCommand.Connection = connection as tConnection;
            //绑定事务
            mConnectionManager.bindTransactionIfExist(myCommand);

            var myDataAdapter = new tDataAdapter();
            myDataAdapter.SelectCommand = myCommand;
            if (pTable == null)
            {
                pTable = new DataTable(createFrom());
            }
            else
            {
                // An existing table is emptied first because Fill adds rows to whatever the table
                // already holds.
                pTable.Clear();
            }
            try
            {
                affectedRecord = myDataAdapter.Fill(pTable);
                // An empty string is returned on success; failures throw out of the method.
                return string.Empty;
            }
            finally
            {
                myDataAdapter.Dispose();
                myCommand.Dispose();
                if (lExeRes.mResult == EMSuccessFail.success)
                    dbExecuteEnd();
            }
        }


        /// <summary>
        /// 返回这个插入操作完成后最后产生的自动编号(异步版)
        /// </summary>
        /// <returns></returns>
        public override Task<SuccessFailResult<object>> getIdentityAsync()
        {
            try
            {
                // Runs getIdentity on the thread pool; its own catch already turns errors into
                // results.
                return Task.Run(() => getIdentity());
            }
            catch (Exception ex)
            {
                return Task.FromResult(SuccessFailResult<object>.createResultByException(ex));
            }
        }

        /// <summary>
        /// 返回这个插入操作完成后最后产生的自动编号
        /// </summary>
        /// <returns></returns>
        public override SuccessFailResult<object> getIdentity()
        {
            // The table name is needed by the max() fallback and is checked before the hook is
            // tried or a connection is opened.
            if (string.IsNullOrWhiteSpace(objectName))
            {
                return SuccessFailResult<object>.createFail("Object name cannot be empty");
            }
            try
            {
                var lConRes = connectionBegin().throwIfFalse();
                try
                {
                    // A true result from the subclass hook wins. A do-nothing or failed result
                    // both fall through to the max() query.
                    var lHookRes = getIdentityValue();
                    if (lHookRes.isTrue())
                    {
                        myIdentityResult = lHookRes.mValue;
                        return SuccessFailResult<object>.createSuccess(myIdentityResult);
                    }

                    // Throws when the table has no identity field, and the outer catch reports
                    // this as getIdentity failing.
                    var lFRGetIdentField = getIdentityField().throwIfFalseOrNothing();
                    // Without a value from getIdentityValue, the key is taken as the largest value in
                    // the identity column. For example, with rows 3, 7 and 12, the result is 12. This
                    // returns the highest key in the table, not necessarily the one this connection
                    // inserted.
                    var sql = "select max(" + lFRGetIdentField.mValue + ") from " + objectName;
                    var com = new tCommand();
                    com.CommandType = CommandType.Text;
                    com.CommandText = sql;
                    com.CommandTimeout = mCommandTimeout > 0 ? mCommandTimeout : 30;
                    com.Connection = connection as tConnection;
                    //绑定事务
                    mConnectionManager.bindTransactionIfExist(com);
                    // For an empty table, max() yields a database NULL, which ExecuteScalar
                    // returns as DBNull.Value and which is stored as is.
                    myIdentityResult = com.ExecuteScalar();
                    return SuccessFailResult<object>.createSuccess(myIdentityResult);
                }
                finally
                {
                    if (lConRes.isTrue())
                        connectionEnd(false);
                }
            }
            catch (Exception e)
            {
                return SuccessFailResult<object>.createResultByException("getIdentity fail", e);
            }
        }


        /// <summary>
        /// 关闭DataReader对应的Connection
        /// </summary>
        /// <param name="reader"></param>
        public override void Dispose(System.Data.IDataReader reader)
        {
            // The reader is closed before this agent's Dispose() is called.
            closeReader(reader);
            Dispose();
        }

        /// <summary>
        /// Unlike getDateTimeFormatForDB, this yields a whole day number, so the time of day is
        /// dropped and any two times on the same day compare equal.
        /// </summary>
        protected override string getDateConditionFormatForDB(DateTime pDateTime)
        {
            // The date is written in the same sortable "s" text and turned into its day number
            // for use inside a condition.
            return " DATEDIFF(day,0,'" + pDateTime.ToString("s") + "')";
        }
    }
}
