/*
 * Gives DBAgent one generic ADO.NET body, parameterized over the provider's command, connection,
 * adapter, transaction and reader types. Most operations follow the same order: connectionBegin, a
 * new command on the shared connection, a timeout only when mCommandTimeout is positive,
 * bindTransaction through mConnectionManager, execution, and connectionEnd(false) in a finally
 * block. executeSqlString runs the queued mySqlList statements under a reader-writer lock and then
 * commits, or rolls back on an exception. The date helpers emit T-SQL CONVERT and DATEDIFF text.
 */
using System;
using System.Linq;
using System.Data;
using System.Data.Common;
using System.Data;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// Command, connection and adapter need parameterless constructors because each call creates
    /// them with new(). Readers are cast with as, so a provider reader of another type comes back
    /// as null.
    /// </summary>
    public class TAgent<tCommand, tConnection, tDataAdapter, tTransaction,tDataReader> : DBAgent
        where tCommand : DbCommand,IDbCommand, new()
        where tConnection : DbConnection,IDbConnection, new ()
        where tDataAdapter : DbDataAdapter,IDbDataAdapter, new()
        where tTransaction : DbTransaction,IDbTransaction
        where tDataReader:DbDataReader,IDataReader
    {
        /// <summary>
        /// Stores only the database type and creates no connection manager; only the two-argument
        /// constructor calls createConnectionManager.
        /// </summary>
        public TAgent(SupportDb pDBType)
        {
            mDBType = pDBType;
        }
        public TAgent(String pConnectionString, SupportDb pDBType)
            : this(pDBType)
        {

            createConnectionManager(pDBType, pConnectionString);
        }

        /// <summary>
        /// Holds an upgradeable read lock on mySqlList for the whole run and upgrades to a write
        /// lock only to clear it. An empty list returns a do-nothing result without opening a
        /// connection. Each statement runs on one command bound to the current transaction. Counts
        /// from successful statements are added to affectedRecord, which is not reset first, so
        /// statements affecting 3 and 5 rows add 8 to its previous value.
        /// </summary>
        public override DBProxyFunctionResult<int> executeSqlString(bool pClearSqlString=false,bool disableTran=false)
        {
            mSqlListRWLock.EnterUpgradeableReadLock();
            try
            {
                    if (mySqlList.Count == 0)
                    {
                        info = "执行语句不能为空";
                        return DBProxyFunctionResult<int>.createDoNothingResult(info);
                    }
                    connectionBegin();
                    var vCommand = new tCommand();
                    vCommand.Connection = connection as tConnection;
                    if (mCommandTimeout > 0)
                    {
                        vCommand.CommandTimeout = mCommandTimeout;
                    }
                    this.mConnectionManager.bindTransaction(vCommand);
                    vCommand.CommandType = CommandType.Text;
                    string vSqlString = string.Empty;
                    string vSqlStringTest = string.Empty;
                    try
                    {
                        foreach (string vS in mySqlList)
                        {
                            // Remembers the statement now running, so a failure result names the
                            // exact statement that threw.
                            vSqlStringTest = vS;
                            var vRes = executeSqlStringInternel(vS, vCommand);
                            if (vRes.mResult == ShareModuleV201.EMHandleResult.handleOK)
                            {
                                affectedRecord = affectedRecord + vRes.mValue;
                            }
                        }
                        if (pClearSqlString)
                        {
                            // ReaderWriterLockSlim lets the thread holding the upgradeable read
                            // lock take the write lock, and other readers are held off only while
                            // the list is cleared.
                            this.mSqlListRWLock.EnterWriteLock();
                            try
                            {
                                mySqlList.Clear();
                            }
                            finally
                            {
                                this.mSqlListRWLock.ExitWriteLock();
                            }


                        }
                        // The list is cleared before the commit, so if the commit throws, the
                        // catch rolls back while the statements are already gone from the list.
                        mConnectionManager.commitTransaction(false);
                        return DBProxyFunctionResult<int>.createSuccessResult(affectedRecord);
                    }
                    catch (Exception e)
                    {
                        mConnectionManager.rollbackTransaction(false);
                        return DBProxyFunctionResult<int>.createFailResult("executeSqlString执行出错", e, vSqlStringTest);
                    }
                    finally
                    {
                        
                        connectionEnd(false);

                    }
            }
            finally
            {
                mSqlListRWLock.ExitUpgradeableReadLock();
            }


        }


        /// <summary>
        /// Builds SELECT count(*) with a fresh ODBCAgent that takes this agent's conditions,
        /// grouping and object name. A grouped count returns one row per group, so the grouped
        /// query is wrapped and its rows are counted instead: 3 groups give 3.
        /// </summary>
        public override int getCount()
        {
            int re = 0;
            var innerODBC = new ODBCAgent() { };
            innerODBC.addSelect("count(*) as countNum");
            innerODBC.conditions = conditions;
            innerODBC.groupList = groupList;
            innerODBC.objectName = objectName;
            var vSqlString = innerODBC.createSelect();

            //gourpList
            if (innerODBC.groupList != null && innerODBC.groupList.Count > 0)
            {
                string vSqlStr1 = "select count(*) as count1 from ({0}) as t1";
                vSqlString = string.Format(vSqlStr1, vSqlString);

            }


            tCommand vCommand;
            connectionBegin();
            vCommand = new tCommand();

            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }
            vCommand.CommandText = vSqlString;
            vCommand.Connection = connection as tConnection;
            vCommand.CommandType = CommandType.Text;
            this.mConnectionManager.bindTransaction(vCommand);

            try
            {
                re = Convert.ToInt32(vCommand.ExecuteScalar());
            }
            finally
            {

                connectionEnd(false);
            }
            return re;

        }

        protected override string getDateTimeFormatForDB(DateTime pDateTime)
        {
             // The "s" pattern gives an ISO 8601 text such as yyyy-MM-ddTHH:mm:ss, and CONVERT
             // style 126 parses that form regardless of the server's language settings.
             return " CONVERT(datetime,'"+pDateTime.ToString("s")+"',126)";
        }
        

        /// <summary>
        /// Returns the reader still open, and the caller must close it. When connectionBegin
        /// switches the behavior to CloseConnection, mCloseConnectionByReader is set, because
        /// closing that reader also closes the connection.
        /// </summary>
        public override IDataReader executeReader(string strReader)
        {
            CommandBehavior vCommandBehavior = CommandBehavior.Default;
            connectionBegin(ref vCommandBehavior);

            var vCommand = new tCommand();
            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }

            vCommand.CommandText = strReader;
            vCommand.Connection = connection as tConnection;
            vCommand.CommandType = CommandType.Text;
            this.mConnectionManager.bindTransaction(vCommand);
            try
            {
                var re = vCommand.ExecuteReader(vCommandBehavior) as tDataReader;
                if (vCommandBehavior == CommandBehavior.CloseConnection)
                {
                    mCloseConnectionByReader = true;
                }
                return re;
            }
            finally
            {

                connectionEnd(false);
            }
        }
        /// <summary>
        /// A null strSql throws NullReferenceException at the length check, and an empty one throws
        /// DBProxyException. On success, affectedRecord is replaced rather than added to. Any
        /// execution error is rethrown as DBProxyException carrying the statement.
        /// </summary>
        public override void executeNonQuery(string strSql)
        {
            if (strSql.Length == 0)
            {
                throw new DBProxyException("执行语句不能为空.");
            }

            connectionBegin();
            
            tCommand vCommand;
            vCommand = new tCommand();
            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }
            vCommand.CommandText = strSql;
            vCommand.Connection = connection as tConnection;
            this.mConnectionManager.bindTransaction(vCommand);
            
            try
            {
                var re= executeSqlStringInternel(strSql,vCommand);
                if (re.mResult == ShareModuleV201.EMHandleResult.handleOK)
                    affectedRecord = re.mValue;
                info = "执行成功,影响语句为" + affectedRecord.ToString() +"条";
            }
            catch (Exception E1)
            {
                DBProxyException E = new DBProxyException("executeNonQuery执行出错:" + E1.Message, E1, strSql);
                throw E;
            }
            finally
            {
                connectionEnd(false);

            }
            

        }

        /// <summary>
        /// Runs the current query through read(), moves to the first row only and returns the named
        /// column, which is DBNull when the stored value is null. It returns null when there are no
        /// rows, and GetOrdinal throws when the column is absent. The reader is closed in every
        /// case.
        /// </summary>
        public override object readValue(string pFieldName)
        {
            tDataReader vReader = null;
            try
            {
                vReader = read() as tDataReader;

                if (vReader != null && vReader.HasRows)
                {
                    vReader.Read();
                    object re = vReader.GetValue(vReader.GetOrdinal(pFieldName));
                    return re;
                }
                else
                {
                    return null;
                }
            }
            finally
            {
                closeReader( vReader);
            }
            
        }
        /// <summary>
        /// Returns the first column of the first row. ADO.NET's ExecuteScalar gives null when the
        /// query returns no rows.
        /// </summary>
        protected override object executeSclar(string pSql)
        {
            if (pSql.Length == 0)
            {
                throw new DBProxyException("执行语句不能为空.");
            }
            connectionBegin();

            
            var vCommand = new tCommand();

            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }

            vCommand.CommandText = pSql;
            vCommand.Connection = connection as tConnection;
            this.mConnectionManager.bindTransaction(vCommand);

            try
            {
                return vCommand.ExecuteScalar();
            }
            finally
            {
                connectionEnd(false);
            }

        }

        /// <summary>
        /// Fills a new DataTable named by createFrom() and sets affectedRecord to the number of
        /// rows Fill added.
        /// </summary>
        protected override DataTable executeSelect(string sql)
        {

            connectionBegin();

            var vCommand = new tCommand();
            vCommand.CommandText = sql;
            vCommand.Connection = connection as tConnection;

            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }
            this.mConnectionManager.bindTransaction(vCommand);
            

            var adapter = new tDataAdapter();
            adapter.SelectCommand = vCommand;

            DataTable re = new DataTable( createFrom());

            try
            {
                this.affectedRecord=adapter.Fill(re);
                return re;
            }
            finally
            {
                adapter.Dispose();
                vCommand.Dispose();
                connectionEnd(false);
            }

        }
        /// <summary>
        /// Fills the agent's own dataSet under the table name from createFrom(). Fill appends to an
        /// existing table of that name, so repeated calls add to the same table.
        /// </summary>
        protected override DataSet executeSelectDS(string pSql)
        {
            connectionBegin();

            
            var vCommand = new tCommand();
            vCommand.CommandText = pSql;
            vCommand.Connection = connection as tConnection;
            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }
            this.mConnectionManager.bindTransaction(vCommand);

            

            

            try
            {
                var adapter = new tDataAdapter();
                adapter.SelectCommand = vCommand;
                string vTableSimpleName=createFrom();
                this.affectedRecord = adapter.Fill(dataSet,vTableSimpleName);
                return dataSet;
            }
            finally
            {
                connectionEnd(false);
            }

        }
        /// <summary>
        /// Same as executeSelectDS, but fills the DataSet the caller passes in.
        /// </summary>
        protected override void executeSelectToDS(DataSet pDS, string pSql)
        {
            connectionBegin();
            var vCommand= new tCommand();
            vCommand.CommandText = pSql;
            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }
            vCommand.Connection = connection as tConnection;
            this.mConnectionManager.bindTransaction(vCommand);

            
            var adapter = new tDataAdapter();
            adapter.SelectCommand = vCommand;

            
            try
            {
                this.affectedRecord= adapter.Fill(pDS, createFrom() );

            }
            finally
            {
                adapter.Dispose();
                vCommand.Dispose();
                connectionEnd(false);
            }
        }
        /// <summary>
        /// An existing table keeps its columns, but its rows are cleared first so it ends up
        /// holding only this query's rows. The returned string is always empty.
        /// </summary>
        protected override string executeSelectToTable(DataTable pTable, string pSql)
        {
            connectionBegin();
            
            var vCommand = new tCommand();
            
            vCommand.CommandText = pSql;
            if (mCommandTimeout > 0)
            {
                vCommand.CommandTimeout = mCommandTimeout;
            }            
            vCommand.Connection = connection as tConnection;
            this.mConnectionManager.bindTransaction(vCommand);
            
            var adapter = new tDataAdapter();
           
            adapter.SelectCommand = vCommand;
            
            if (pTable == null)
            {
                pTable = new DataTable( createFrom());
            }
            else
            {
                pTable.Clear();
            }
            try
            {
                this.affectedRecord= adapter.Fill(pTable);
                return string.Empty;
            }
            finally
            {
                adapter.Dispose();
                vCommand.Dispose();

                connectionEnd(false);
            }
                

        }

      


        /// <summary>
        /// Closes the reader first and then disposes the agent, since a reader opened with
        /// CloseConnection still depends on the connection.
        /// </summary>
        public override void Dispose(IDataReader reader)
        {
            closeReader(reader);
            Dispose();
        }

        /// <summary>
        /// Suited to date-only comparisons, since two times on the same day give the same number.
        /// </summary>
        protected override string getDateConditionFormatForDB(DateTime pDateTime)
        {
            // This turns the ISO date string into its day number on the server.
            return " DATEDIFF(day,0,'"+pDateTime.ToString("s")+"')";
        }
    }
}
