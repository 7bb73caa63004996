/*
 * Runs server-level SQL Server administration against master: it creates, attaches, detaches,
 * drops and backs up databases, runs setup scripts, lists databases and counts or kills the
 * sessions on a database. Every operation derives a master connection from the one stored
 * connection string, either through masterConnectionString or by setting InitialCatalog itself. It
 * then works through SqlAgent or a plain SqlConnection. Progress goes out through eProgressAdd as
 * scaled increments computed by reportProgress. Names and paths are spliced into statement text,
 * so each passes through escapeName or escapeLiteral first. createDB chains createEmptyDB and
 * executeSql, and drops the new database through removeDB when the script throws.
 */
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.ShareModule;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;

namespace Lorvinix.DBProxy.DBManager
{
    /// <summary> sql数据库管理
    /// 
    /// </summary>
    public class SQLDBManager
    {
        /// <summary>
        /// Raised by reportProgress with a ProgressChangedEventArgs. Each event carries an
        /// increment on the mProgressAll scale, not a running total, so subscribers have to cast
        /// the args and add the values up themselves.
        /// </summary>
        public EventHandler<EventArgs> eProgressAdd;
        /// <summary>数据库连接字符串
        /// </summary>
        string mConnString;

        /// <summary>
        /// </summary>
        /// <param name="pConnString">数据库连接字符串</param>
        public SQLDBManager(string pConnString) : this(pConnString, 100)
        {
        }

        /// <summary>
        /// Scale that reportProgress maps its steps onto. The one-argument constructor leaves it at
        /// 100, and the other constructor never lets it drop below 10.
        /// </summary>
        private int mProgressAll = 100;

        /// <summary>
        /// </summary>
        /// <param name="pConnString">数据库连接字符串</param>
        /// <param name="pProgressAll">进度的数值，应高于10,否则将采用10</param>
        public SQLDBManager(string pConnString, int pProgressAll)
        {
            // Clamped from below: 5 becomes 10, while 250 stays 250.
            mProgressAll = Math.Max(10, pProgressAll);
            mConnString = pConnString;
        }

        /// <summary>
        /// Rebuilt from mConnString on every read, keeping server and credentials but forcing the
        /// catalog to master, so the methods using it run against master whatever catalog the
        /// stored string names.
        /// </summary>
        protected string masterConnectionString
        {
            get
            {
                SqlConnectionStringBuilder connectionStringSetting = new SqlConnectionStringBuilder(mConnString);
                connectionStringSetting.InitialCatalog = "master";
                return connectionStringSetting.ConnectionString;
            }
        }

        /// <summary>读取默认安装地址
        /// </summary>
        /// <returns></returns>
        public string getDefaultDBPath()
        {
            // Reads master's primary file name from sysdatabases and keeps everything up to and
            // including the last backslash, so 'C:\Data\master.mdf' yields 'C:\Data\'. With no
            // backslash, LastIndexOf gives -1 and the result is empty. With no row the method
            // returns an empty string, which createEmptyDB treats as a failure.
            SqlConnectionStringBuilder connectionStringSetting = new SqlConnectionStringBuilder(mConnString);
            connectionStringSetting.InitialCatalog = "master";
            using (SqlAgent sa = new SqlAgent(connectionStringSetting.ConnectionString))
            {
                sa.addCondition2("name", CompareType.EQUAL, "master");
                sa.addSelect("filename");
                if (sa.selectOne("sysdatabases"))
                {
                    string returnResult = sa["filename"].ToString();
                    int nPos = returnResult.LastIndexOf("\\");
                    return returnResult.Substring(0, nPos + 1);
                }
            }
            return "";
        }

        /// <summary>创建空数据库
        /// </summary>
        /// <param name="pDbName">产品数据库名,不能为空，不能存在已经有的数据库名称</param>
        /// <param name="pDBPath">产品数据库文件路径,如果为空,则采用数据服务器默认的安装路径</param>
        /// <returns></returns>
        public SuccessFailResult createEmptyDB(string pDbName, string pDBPath = null)
        {
            // Steps run in order: refuse an existing name, resolve the file folder, then issue
            // CREATE DATABASE. Only those two checks become fail results; an exception from
            // SqlAgent propagates to the caller after the finally block disposes the agent. Steps
            // of 10, 20, 20 and 1 are reported, scaled by mProgressAll.
            SqlConnectionStringBuilder connectionStringSetting = new SqlConnectionStringBuilder(mConnString);
            connectionStringSetting.InitialCatalog = "master";
            reportProgress(10);
            SqlAgent sa = new SqlAgent(connectionStringSetting.ConnectionString);
            try
            {
                sa.addCondition2("name", CompareType.EQUAL, pDbName);
                sa.objectName = "sysdatabases";
                if (sa.getCount() > 0)
                {
                    return SuccessFailResult.createFail("The current database already exists");
                }

                reportProgress(20);
                sa.clearCondition();
                // A null or empty pDBPath falls back to the server's folder for master. If that
                // folder cannot be read, creation is refused before any DDL runs.
                if (string.IsNullOrEmpty(pDBPath))
                {
                    pDBPath = getDefaultDBPath();
                    if (string.IsNullOrEmpty(pDBPath))
                    {
                        return SuccessFailResult.createFail("Unable to read from the database installation path");
                    }
                }

                reportProgress(20);
                sa.clearCondition();
                sa.clearParameter();

                // Both files take the database name: pDbName 'Shop' with pDBPath 'D:\Data' gives
                // 'D:\Data\Shop.MDF' and 'D:\Data\Shop_Log.LDF', with logical names 'Shop' and
                // 'Shop_Log'. The name is bracket-escaped where it is an identifier and
                // quote-escaped inside the N'' literals.
                string sql = "CREATE DATABASE [" + escapeName(pDbName) + "] ON PRIMARY (NAME = N'" + escapeLiteral(pDbName) + "',";
                sql += " FILENAME = N'" + escapeLiteral(pDBPath + "\\" + pDbName) + ".MDF') ";
                sql += " LOG ON (NAME = N'" + escapeLiteral(pDbName) + "_Log', ";
                sql += " FILENAME = N'" + escapeLiteral(pDBPath + "\\" + pDbName) + "_Log.LDF')";
                sa.executeNonQuery(sql, false);
                reportProgress(1);
                return SuccessFailResult.mSuccess;
            }
            finally
            {
                sa.Dispose();
            }
        }

        /// <summary>附加数据库
        /// </summary>
        /// <param name="dbName"></param>
        /// <param name="dbFile"></param>
        /// <param name="logFile"></param>
        /// <param name="pRebuildLog">true 则重建日志，否则附加原始日志</param>
        /// <returns></returns>
        public SuccessFailResult attachDatabase(string dbName, string dbFile, string logFile, bool pRebuildLog = false)
        {
            // Builds one CREATE DATABASE ... FOR ATTACH statement on a master connection. dbName
            // is trimmed before escaping. Every exception, including the one a null dbName causes
            // at Trim, comes back as an exception fail result instead of propagating.
            SqlConnectionStringBuilder connectionStringSetting = new SqlConnectionStringBuilder(mConnString);
            connectionStringSetting.InitialCatalog = "master";
            reportProgress(1);
            using (SqlAgent sa = new SqlAgent(connectionStringSetting.ConnectionString))
            {
                try
                {
                    System.Text.StringBuilder sql = new System.Text.StringBuilder();
                    sql.Append("CREATE DATABASE [").Append(escapeName(dbName.Trim())).AppendLine("] ON PRIMARY ");
                    sql.Append("(FILENAME = '").Append(escapeLiteral(dbFile)).AppendLine("') ");
                    // With pRebuildLog the server creates a new log and logFile is ignored;
                    // otherwise the given log file is attached as well.
                    if (pRebuildLog)
                    {
                        sql.AppendLine(" FOR ATTACH_REBUILD_LOG; ");
                    }
                    else
                    {
                        sql.Append(" LOG ON (FILENAME = '").Append(escapeLiteral(logFile)).AppendLine("') ");
                        sql.AppendLine(" FOR ATTACH; ");
                    }
                    reportProgress(1);
                    sa.executeNonQuery(sql.ToString(), false);
                    reportProgress(1);
                    return SuccessFailResult.mSuccess;
                }
                catch (Exception ex)
                {
                    return SuccessFailResult.createExceptionFail(ex);
                }
            }
        }

        /// <summary>分离数据库
        /// </summary>
        /// <param name="pDatabaseName"></param>
        public SuccessFailResult detachDatabase(string pDatabaseName)
        {
            SqlConnectionStringBuilder connectionStringSetting = new SqlConnectionStringBuilder(mConnString);
            connectionStringSetting.InitialCatalog = "master";
            reportProgress(10);
            using (SqlAgent sa = new SqlAgent(connectionStringSetting.ConnectionString))
            {
                try
                {
                    // sp_detach_db receives the quoted name and 'true' as its skip-checks
                    // argument. The server refuses to detach a database that still has sessions,
                    // so killDBProcess can be called first. Such refusals come back as exception
                    // fail results.
                    sa.executeNonQuery($"EXEC sp_detach_db '{escapeLiteral(pDatabaseName)}','true'", false);
                    reportProgress(100);
                    return SuccessFailResult.mSuccess;
                }
                catch (Exception ex)
                {
                    return SuccessFailResult.createExceptionFail(ex);
                }
            }
        }

        /// <summary>
        /// Scales pChanged by mProgressAll / 100 and rounds with Convert.ToInt32, which rounds
        /// halves to even. With a scale of 100, a step of 1 stays 1. With 10, a step of 20 becomes
        /// 2 and a step of 1 becomes 0. With 250, a step of 1 gives 2.5, which rounds to 2. The
        /// event is raised even when the increment is 0.
        /// </summary>
        private void reportProgress(int pChanged = 1)
        {
            int destChanged = Convert.ToInt32(pChanged * mProgressAll / 100.0);
            eProgressAdd?.Invoke(this, new ProgressChangedEventArgs(destChanged));
        }

        /// <summary>获取当前连接的SPID
        /// </summary>
        /// <returns></returns>
        public int getMySPID()
        {
            // Opens a fresh connection, asks for @@SPID and closes it, so the returned id is that
            // short-lived connection's session, not one the caller holds.
            using (SqlConnection sqlConn = new SqlConnection(masterConnectionString))
            {
                try
                {
                    sqlConn.Open();
                    sqlConn.ChangeDatabase("master");
                    SqlCommand sqlcmd = new SqlCommand();
                    sqlcmd.CommandText = "SELECT @@SPID";
                    sqlcmd.Connection = sqlConn;
                    object result = sqlcmd.ExecuteScalar();
                    return Convert.ToInt32(result);
                }
                finally
                {
                    if (sqlConn.State == ConnectionState.Open)
                    {
                        sqlConn.Close();
                    }
                }
            }
        }

        /// <summary>获取正在进程的数据数据库连接数
        /// </summary>
        /// <param name="dbName"></param>
        /// <returns></returns>
        public int getDBProcess(string dbName)
        {
            using (SqlConnection sqlConn = new SqlConnection(masterConnectionString))
            {
                try
                {
                    sqlConn.Open();
                    sqlConn.ChangeDatabase("master");
                    SqlCommand sqlcmd = new SqlCommand();
                    sqlcmd.Connection = sqlConn;
                    // Counts the sysprocesses rows whose dbid joins to the named database. A null
                    // dbName is sent as DBNull, which matches no name, so the count is 0.
                    sqlcmd.CommandText = "SELECT Count(spid) FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    sqlcmd.Parameters.AddWithValue("@dbName", (object)dbName ?? DBNull.Value);
                    object result = sqlcmd.ExecuteScalar();
                    int myValue = Convert.ToInt32(result);
                    return myValue;
                }
                finally
                {
                    if (sqlConn.State == ConnectionState.Open)
                    {
                        sqlConn.Close();
                    }
                }
            }
        }

        /// <summary>断掉所有连接
        /// </summary>
        /// <param name="dbName"></param>
        public void killDBProcess(string dbName)
        {
            // Reads its own session id first, then lists every session on the database and issues
            // KILL for each one except its own. One command object carries all three kinds of
            // statement in turn.
            using (SqlConnection sqlConn = new SqlConnection(masterConnectionString))
            {
                try
                {
                    sqlConn.Open();
                    sqlConn.ChangeDatabase("master");
                    SqlCommand sqlcmd = new SqlCommand();
                    sqlcmd.CommandText = "SELECT @@SPID";
                    sqlcmd.Connection = sqlConn;
                    object result = sqlcmd.ExecuteScalar();
                    short mySpid = Convert.ToInt16(result);
                    sqlcmd.CommandText = "SELECT spid FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    sqlcmd.Parameters.AddWithValue("@dbName", (object)dbName ?? DBNull.Value);
                    SqlDataReader mds = sqlcmd.ExecuteReader();
                    List<short> mSpidList = new List<short>();
                    while (mds.Read())
                    {
                        mSpidList.Add(mds.GetInt16(0));
                    }
                    // The reader has to be closed before the same connection can run KILL, and
                    // clearing @dbName leaves the KILL commands without parameters.
                    mds.Close();
                    sqlcmd.Parameters.Clear();
                    // With no session on the database nothing is killed.
                    if (mSpidList.Count == 0)
                    {
                        return;
                    }

                    for (int i = 0; i < mSpidList.Count; i++)
                    {
                        if (mSpidList[i] == mySpid)
                        {
                            continue;
                        }

                        // KILL takes a literal session id, so the smallint spid is formatted into
                        // the text.
                        sqlcmd.CommandText = string.Format("KILL {0}", mSpidList[i]);
                        sqlcmd.ExecuteNonQuery();
                    }
                }
                finally
                {
                    if (sqlConn.State == ConnectionState.Open)
                    {
                        sqlConn.Close();
                    }
                }
            }
        }

        /// <summary>根据 Sql脚本创建数据库
        /// </summary>
        /// <param name="dbName"></param>
        /// <param name="strSql"></param>
        /// <returns></returns>
        public SuccessFailResult createDB(string dbName, string strSql)
        {
            {
                // Creates the database in the server's default folder, then runs strSql. An empty
                // script returns the creation result. A script exception makes removeDB drop the
                // new database, without checking removeDB's own result, and the exception comes
                // back as a fail result. Exceptions from createEmptyDB itself propagate, and
                // progress is reported in finally on every path.
                reportProgress(1);
                try
                {
                    SuccessFailResult result = createEmptyDB(dbName);
                    if (result.isTrue())
                    {
                        if (string.IsNullOrEmpty(strSql))
                        {
                            return result;
                        }
                        try
                        {
                            executeSql(dbName, strSql);
                            return SuccessFailResult.mSuccess;
                        }
                        catch (Exception ex)
                        {
                            removeDB(dbName);
                            return SuccessFailResult.createExceptionFail(ex);
                        }
                    }
                    else
                    {
                        return result;
                    }
                }
                finally
                {
                    reportProgress(1);
                }
            }
        }

        /// <summary>删除数据库
        /// </summary>
        /// <param name="DbName"></param>
        /// <returns></returns>
        private SuccessFailResult removeDB(string DbName)
        {
            // Refuses when no sysdatabases row matches the name; otherwise it issues DROP DATABASE
            // through the agent's statement list. Every exception becomes an exception fail
            // result. The server will not drop a database that is in use, so killDBProcess may be
            // needed first.
            using (SqlAgent sa = new SqlAgent(masterConnectionString))
            {
                try
                {
                    reportProgress(1);
                    sa.addCondition2("name", CompareType.EQUAL, DbName);
                    sa.objectName = "sysdatabases";
                    if (sa.getCount() <= 0)
                    {
                        return SuccessFailResult.createFail("The current database is not exist");
                    }
                    sa.clearCondition();
                    sa.clearParameter();
                    string sql = "DROP DATABASE [" + escapeName(DbName) + "]";
                    reportProgress(1);
                    sa.addSqlString(sql);
                    sa.executeMySqlList(true, false);
                    return SuccessFailResult.mSuccess;
                }
                catch (Exception ex)
                {
                    return SuccessFailResult.createExceptionFail(ex);
                }
                finally
                {
                    reportProgress(1);
                }
            }
        }

        /// <summary>执行sql
        /// 
        /// 采用2000的 [] 代表别名,强制使用USE,禁止使用ConnectionString.InitialCatalog,强制有Go的分割符，DbName不能为空，连接为master的
        /// 
        /// </summary>
        /// <param name="DbName"></param>
        /// <param name="strSql"></param>
        private void executeSql(string DbName, string strSql)
        {
            // strSql is handed to SqlAgent as one entry on a master connection. DbName is not
            // read, so the script has to switch to its database itself. Exceptions propagate,
            // which createDB relies on to trigger removeDB.
            reportProgress(1);
            using (SqlAgent sa = new SqlAgent(masterConnectionString))
            {
                try
                {
                    reportProgress(1);
                    sa.addSqlString(strSql);
                    sa.executeMySqlList(true, false);
                }
                finally
                {
                    reportProgress(1);
                }
            }
        }

        /// <summary>获取全体数据库名
        /// 
        /// 采用2000的 [] 代表别名
        /// 
        /// </summary>
        /// <returns></returns>
        public ArrayList getDatabaseList()
        {
            reportProgress(1);
            using (SqlAgent sa = new SqlAgent(masterConnectionString))
            {
                // An empty list, not null, is returned when no database passes the filter. An
                // exception propagates after progress is reported.
                ArrayList result = new ArrayList();
                try
                {
                    reportProgress(1);
                    sa.addSelect("name");
                    // Only entries whose database ID passes the threshold of 4 are listed, so the
                    // built-in system databases with low IDs are left out.
                    sa.addConditionB2("dbid", CompareType.GREATER_NOT_EQUAL, 4, LogicType.AND, "Database ID");
                    SqlDataReader read = sa.read("sysdatabases");
                    if (read.HasRows)
                    {
                        while (read.Read())
                        {
                            result.Add(read.GetString(0));
                        }
                    }
                    return result;
                }
                finally
                {
                    reportProgress(1);
                }
            }
        }

        /// <summary>更新数据库
        /// 
        /// 是在原始数据库的基础上进行更新，所以不能删除已经有的表
        /// 
        /// </summary>
        /// <param name="dbName"></param>
        /// <param name="strSql"></param>
        public void updateDatabase(string dbName, string strSql)
        {
            // Runs the script the same way executeSql does; unlike createDB, nothing is undone
            // when it throws.
            executeSql(dbName, strSql);
        }

        /// <summary>备份数据库
        /// </summary>
        /// <param name="pDbName">数据库名,不能空</param>
        /// <param name="pBackupFile">备份文件名，可以在该文件名前冠以路径，例如D:/Backup/Test.mdf</param>
        /// <param name="pCommandTimeout">执行Sql的超时限制,默认600秒</param>
        /// <returns></returns>
        public SuccessFailResult backUpDatabase(string pDbName, string pBackupFile, int pCommandTimeout = 600)
        {
            // Refuses an empty backup file before any SQL runs; otherwise it issues one BACKUP
            // DATABASE with a timeout of pCommandTimeout seconds. Exceptions become fail results
            // carrying only the message, and finally reports the full scale on every path.
            SqlConnectionStringBuilder connectionStringSetting = new SqlConnectionStringBuilder(mConnString);
            connectionStringSetting.InitialCatalog = "master";
            reportProgress(10);
            using (SqlAgent sa = new SqlAgent(connectionStringSetting.ConnectionString))
            {
                try
                {
                    if (pBackupFile == null || pBackupFile.Length == 0)
                    {
                        return SuccessFailResult.createFailResult("Please set the backup directory");
                    }
                    reportProgress(20);
                    string sql = "BACKUP DATABASE [" + escapeName(pDbName) + "]";
                    sql += " TO DISK= '" + escapeLiteral(pBackupFile) + "'";
                    // WITH FORMAT writes a new media header, so existing backup sets in the file
                    // are overwritten rather than appended to.
                    sql += " WITH FORMAT;";
                    sa.mCommandTimeout = pCommandTimeout;
                    sa.executeNonQuery(sql, false);
                    return SuccessFailResult.mSuccessResult;
                }
                catch (Exception ex)
                {
                    return SuccessFailResult.createFailResult(ex.Message);
                }
                finally
                {
                    reportProgress(100);
                }
            }
        }

        /// <summary>
        /// Doubles closing brackets for use inside [ ], so 'a]b' becomes 'a]]b'. Null passes
        /// through as null.
        /// </summary>
        private static string escapeName(string pName)
        {
            return pName?.Replace("]", "]]");
        }

        /// <summary>
        /// Doubles single quotes for use inside string literals, so it's becomes it''s. Null passes
        /// through as null.
        /// </summary>
        private static string escapeLiteral(string pValue)
        {
            return pValue?.Replace("'", "''");
        }
    }

    /// <summary>日志进度
    /// 
    /// </summary>
    public class ProgressChangedEventArgs : EventArgs
    {
        /// <summary>
        /// Carries one increment produced by reportProgress, in units of the manager's
        /// mProgressAll.
        /// </summary>
        public ProgressChangedEventArgs(int pProgress)
        {
            mProgressChanged = pProgress;
        }

        public int mProgressChanged;
    }

    /// <summary>
    /// Progress state raised through SqlMAgent.CreateChanged: count is the total number of steps
    /// and progress is the current step.
    /// </summary>
    public class FireEventArgs : EventArgs
    {
        public int count;
        public int progress;

        public FireEventArgs(int count, int progress)
        {
            this.count = count;
            this.progress = progress;
        }
    }
}
