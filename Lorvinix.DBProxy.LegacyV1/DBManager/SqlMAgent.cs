/*
 * Manages a SQL Server instance through an older path: it creates a database and fills it from a
 * script, runs or only parses GO-separated scripts inside a named database, lists databases, and
 * backs databases up through dump devices. SqlManager, beside it, counts and kills the sessions on
 * a database. SqlMAgent keeps state between calls: myInfo holds the last message, read through
 * info, and myArg is the FireEventArgs raised through CreateChanged as progress. CreateDB calls
 * CreateEmptyDB, then ExecuteSql, then RemoveDB when the script fails, and all three advance the
 * same myArg. Most methods report failure as false or a fail result, with the text in myInfo,
 * instead of throwing.
 */
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.SqlClient;
using System.Text.RegularExpressions;

namespace Lorvinix.DBProxy.DBManager
{
    /// <summary> sql数据库管理
    /// 
    /// </summary>
    [Obsolete("Function is gradually transferred to SQLDBManager")]
    public class SqlMAgent
    {
        protected SqlConnection sqlConn;

        /// <summary>数据库是否存在
        /// 
        /// </summary>
        protected bool isDBcreate;

        public SqlCommand sqlcmd;

        /// <summary>
        /// Last message written by a failing method, or by RemoveDB when the database is missing.
        /// Nothing resets it on success, so it may still hold an earlier call's text.
        /// </summary>
        public string info
        {
            get
            {
                return myInfo;
            }
        }

        protected string DBServer = "";

        public int iError = 0;
        public string strError = "";

        private string _backupPath;
        private string _createPath;

        private string myInfo = "";

        /// <summary>
        /// Progress shared by CreateDB, CreateEmptyDB, RemoveDB and ExecuteSql; each step mutates
        /// this same object and raises it again. ExecuteSql creates one when none exists yet, while
        /// BackUpDatabase uses its own local instead.
        /// </summary>
        private FireEventArgs myArg;

        public SqlMAgent()
        {
        }

        /// <summary>
        /// Fallback folder for BackUpDatabase when its BackupPath argument is empty. It is joined
        /// straight to file names, so it needs a trailing separator.
        /// </summary>
        public string backupPath
        {
            get
            {
                return _backupPath;
            }
            set
            {
                _backupPath = value;
            }
        }

        /// <summary>
        /// Folder for the files CreateEmptyDB creates; when empty, master's folder is used. It is
        /// joined straight to the name: 'D:\Data\' with 'Shop' gives 'D:\Data\Shop_Data.MDF', while
        /// 'D:\Data' would give 'D:\DataShop_Data.MDF'.
        /// </summary>
        public string createPath
        {
            get
            {
                return _createPath;
            }
            set
            {
                _createPath = value;
            }
        }

        //创建之后的事件定义
        public virtual event CreateEventHandler CreateChanged;

        //创建之后的事件实现
        protected virtual void OnCreateChanged(FireEventArgs e)
        {
            // With no subscribers nothing happens. The same FireEventArgs object is passed every
            // time and changed afterwards, so a handler that keeps the reference sees later
            // values.
            CreateChanged?.Invoke(this, e);
        }

        /// <summary> 创建空数据库
        /// 
        /// 1.创建数据库,利用数据服务器默认的安装路径.
        /// 2.连接当前数据库.
        /// 3.执行加载资源的Sql语句,这些实现通常是系统表,以及视图,触发器等.
        /// 
        /// </summary>
        /// <param name="dbName">数据库名称,不能为空,不能存在已经有的数据库名称</param>
        /// <param name="strSql">执行资源的SQL,此语句可以不包括数据库创建部分的SQL语句,在此noUse(),国际化(i18n),等与用户数据无关的信息</param>
        /// <param name="connString">数据库连接字符串</param>
        public SuccessFailResult CreateDB(string dbName, string strSql, string connString)
        {
            // Starts at step 1 of 20; ExecuteSql later replaces count with the number of script
            // batches. The finally block sets progress to count and raises once more, so listeners
            // see completion on every path, success or failure.
            myArg = new FireEventArgs(0, 0);
            myArg.count = 20;
            myArg.progress = 1;
            try
            {
                SuccessFailResult createResult = CreateEmptyDB(dbName, connString);

                if (createResult.mResult == EMSuccessFail.Success)
                {
                    if (string.IsNullOrEmpty(strSql))
                    {
                        return SuccessFailResult.mSuccess;
                    }

                    // A failed script drops the new database, and RemoveDB's result is ignored.
                    // The batch error stays in myInfo, while the returned result carries only the
                    // resource text.
                    if (ExecuteSql(dbName, strSql, connString, false))
                    {
                        return SuccessFailResult.mSuccess;
                    }
                    else
                    {
                        RemoveDB(dbName, connString);
                        return SuccessFailResult.createFailResult(Lorvinix.DBProxy.Properties.Resources.rsExecuteSQL + Lorvinix.DBProxy.Properties.Resources.rsFailed);
                    }
                }
                else
                {
                    return createResult;
                }
            }
            finally
            {
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
            }
        }

        /// <summary>
        /// element is used as a regex pattern without escaping, and the value runs up to the next
        /// ';'. For example, "Database=old;Server=x" with ("Database", "new") gives
        /// "Database=new;Server=x". The replacement always ends with ';'.
        /// </summary>
        public string ReplaceElement(string connString, string element, string newValue)
        {
            // Every match is replaced, and the pattern is case-sensitive and unanchored, so a
            // longer key ending in element also matches: 'MyDatabase=x' with ('Database', 'new')
            // becomes 'MyDatabase=new;'.
            Regex r = new Regex(element + "=([^;]+);?");
            newValue = element + "=" + newValue + ";";
            return r.Replace(connString, newValue);
        }

        /// <summary>删除数据库
        /// 
        /// </summary>
        /// <param name="DbName"></param>
        /// <param name="dbConnString"></param>
        /// <returns></returns>
        private SuccessFailResult RemoveDB(string DbName, string dbConnString)
        {
            // Drops DbName using dbConnString as given, without forcing master. A missing database
            // is not a failure: it gives a do-nothing result and puts a message in myInfo.
            // Exceptions become fail results with the resource prefix, and finally sets progress
            // to count before disposing the agent.
            SqlAgent sa = new SqlAgent();
            try
            {
                sa.createConnectionManager(SupportDb.MSSQL, dbConnString);
                sa.addCondition("name", DbName, CompareType.EQUAL, "");
                sa.objectName = "sysdatabases";
                if (sa.getCount() <= 0)
                {
                    myInfo = Lorvinix.DBProxy.Properties.Resources.rsDatabase + DbName + Lorvinix.DBProxy.Properties.Resources.rsNotExist + "!";
                    return SuccessFailResult.createDoNothingResult(myInfo);
                }

                myArg.progress++;
                OnCreateChanged(myArg);
                sa.clearCondition();
                sa.clearParameter();
                string sql = "DROP DATABASE [" + escapeName(DbName) + "]";
                sa.addSqlString(sql);

                // The lambda passed to falseNext builds the failure text from the resource prefix
                // and the result's own mInfo.
                return sa.executeMySqlList(false, false).falseNext(x => x.setInfo(Lorvinix.DBProxy.Properties.Resources.rsDelete + Lorvinix.DBProxy.Properties.Resources.rsDatabase + Lorvinix.DBProxy.Properties.Resources.rsError + ":" + x.mInfo));
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createFailResultAutoConcat(Lorvinix.DBProxy.Properties.Resources.rsDelete + Lorvinix.DBProxy.Properties.Resources.rsDatabase + Lorvinix.DBProxy.Properties.Resources.rsError, ex);
            }
            finally
            {
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
                sa.Dispose();
            }
        }

        /// <summary>创建空库
        /// 
        /// </summary>
        /// <param name="DbName"></param>
        /// <param name="dbConnString"></param>
        private SuccessFailResult CreateEmptyDB(string DbName, string dbConnString)
        {
            // Checks that the name is free and resolves the folder from createPath or from
            // master's file. It then builds CREATE DATABASE plus three ALTER DATABASE statements
            // as one script and runs each queued agent entry in turn, advancing myArg along the
            // way. A failing entry returns a creation-failed result with the exception; any other
            // exception also sets progress to count.
            SqlAgent sa = new SqlAgent();
            try
            {
                sa.createConnectionManager(SupportDb.MSSQL, dbConnString);
                sa.addCondition("name", DbName, CompareType.EQUAL, "");
                sa.objectName = "sysdatabases";
                if (sa.getCount() > 0)
                {
                    myInfo = Lorvinix.DBProxy.Properties.Resources.rsDatabase + DbName + Lorvinix.DBProxy.Properties.Resources.rsExist + Lorvinix.DBProxy.Properties.Resources.rsTryOtherName;
                    return SuccessFailResult.createFailResult(myInfo);
                }
                myArg.progress++;
                OnCreateChanged(myArg);
                sa.clearCondition();
                string db_path = createPath;
                if (db_path == null || db_path.Length == 0)
                {
                    // Uses the same derivation as SQLDBManager.getDefaultDBPath, so master's
                    // 'C:\Data\master.mdf' gives 'C:\Data\'. A missing row ends creation before
                    // any DDL runs.
                    sa.addCondition("name", "Master", CompareType.EQUAL, "");
                    sa.addSelect("filename");
                    if (sa.selectOne("sysdatabases"))
                    {
                        string returnResult = sa["filename"].ToString();
                        int nPos = returnResult.LastIndexOf("\\");
                        db_path = returnResult.Substring(0, nPos + 1);
                    }
                    else
                    {
                        myInfo = Lorvinix.DBProxy.Properties.Resources.rsCannotRead + Lorvinix.DBProxy.Properties.Resources.rEmptyOrSpace + Lorvinix.DBProxy.Properties.Resources.rsDatabase + Lorvinix.DBProxy.Properties.Resources.rEmptyOrSpace + Lorvinix.DBProxy.Properties.Resources.rsInstallPath;
                        return SuccessFailResult.createFailResult(myInfo);
                    }
                }
                myArg.progress++;
                OnCreateChanged(myArg);

                sa.clearCondition();
                sa.clearParameter();
                // The data file gets the _Data suffix and the log gets _Log, so folder 'C:\Data\'
                // and name 'Shop' give 'C:\Data\Shop_Data.MDF' and 'C:\Data\Shop_Log.LDF'. Sizes
                // are in megabytes (2 and 1) with 10% growth, and the collation is fixed to
                // Chinese_PRC_CI_AS whatever the server default is.
                string sql = "CREATE DATABASE [" + escapeName(DbName) + "] ON PRIMARY (NAME = N'" + escapeLiteral(DbName) + "_Data',";
                sql += " FILENAME = N'" + escapeLiteral(db_path + DbName) + "_Data.MDF' , ";
                sql += " SIZE = 2, FILEGROWTH = 10%) ";
                sql += " LOG ON (NAME = N'" + escapeLiteral(DbName) + "_Log', ";
                sql += " FILENAME = N'" + escapeLiteral(db_path + DbName) + "_Log.LDF' , ";
                sql += " SIZE = 1, FILEGROWTH = 10%)";
                sql += " COLLATE Chinese_PRC_CI_AS;";
                // ALTER DATABASE sets autoclose off, bulkcopy and trunc. log off (full recovery) and
                // torn page detection on for the new database, on every server version (newer ones
                // have no sp_dboption).
                sql += " ALTER DATABASE [" + escapeName(DbName) + "] SET AUTO_CLOSE OFF;";
                sql += " ALTER DATABASE [" + escapeName(DbName) + "] SET RECOVERY FULL;";
                sql += " ALTER DATABASE [" + escapeName(DbName) + "] SET TORN_PAGE_DETECTION ON;";
                myArg.progress++;
                OnCreateChanged(myArg);
                sa.addSqlString(sql);

                // Entries run one by one, so a failure is reported before the next one starts;
                // each success advances progress by one.
                for (int i = 0; i < sa.sqlList.Count; i++)
                {
                    try
                    {
                        sa.executeSqlString(i, false);
                    }
                    catch (Exception ex)
                    {
                        myInfo = Lorvinix.DBProxy.Properties.Resources.rsDatabase + Lorvinix.DBProxy.Properties.Resources.rsCreateFailed + "," + Lorvinix.DBProxy.Properties.Resources.rsCheckSQLFail + Lorvinix.DBProxy.Properties.Resources.rsTryAgain;
                        return SuccessFailResult.createFailResultAutoConcat(myInfo, ex);
                    }
                    myArg.progress++;
                    OnCreateChanged(myArg);
                }
                return SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
                myInfo = Lorvinix.DBProxy.Properties.Resources.rsCreateEmptyDB + Lorvinix.DBProxy.Properties.Resources.rsError;
                return SuccessFailResult.createFailResultAutoConcat(myInfo, ex);
            }
            finally
            {
                sa.Dispose();
            }
        }

        /// <summary>执行Sql
        /// 
        /// 强制有Go的分割符，DbName不能为空
        /// 
        /// </summary>
        /// <param name="DbName"></param>
        /// <param name="strSql"></param>
        /// <param name="dbConnString"></param>
        /// <param name="pIsParse">是否解释</param>
        private bool ExecuteSql(string DbName, string strSql, string dbConnString, bool pIsParse)
        {
            // Creates progress state when ParseSQL or UpdateDatabase is called before any
            // CreateDB; otherwise it continues the object left by the previous run.
            if (myArg == null)
            {
                myArg = new FireEventArgs(20, 0);
            }
            SqlAgent sa = new SqlAgent();
            try
            {
                SqlConnectionStringBuilder sqlConnStringBuilder = new SqlConnectionStringBuilder(dbConnString);
                // The connection opens with DbName as its catalog, so batches without USE act on
                // that database. A database that does not exist makes the open fail, which ends as
                // false with the message in myInfo.
                sqlConnStringBuilder.InitialCatalog = DbName;

                sa.createConnectionManager(SupportDb.MSSQL, sqlConnStringBuilder.ConnectionString);
                sa.openConnection();
                myArg.progress++;
                OnCreateChanged(myArg);
                // Each line holding only "GO" becomes a backtick, which is then used as the batch
                // separator. The match is case-sensitive, so "go" or "Go" does not split, and a
                // backtick already in the script also splits.
                strSql = Regex.Replace(strSql, @"^\s*GO\s*$", "`", RegexOptions.Multiline);
                //---生成命令文件列表 Cmd表安先后顺序组织的一个Sql命令Cells
                string strS = "`";
                char[] StrSpan = strS.ToCharArray();
                // For example, 'A\nGO\nB' becomes 'A\n`\nB' and splits into 'A\n' and '\nB'. Only
                // empty pieces are skipped; a piece holding only whitespace is still queued.
                string[] strSqlCells = strSql.Split(StrSpan);
                foreach (string strSqlCell in strSqlCells)
                {
                    if (string.IsNullOrEmpty(strSqlCell))
                    {
                        continue;
                    }
                    sa.addSqlString(strSqlCell, true);
                }
                // From here, count is the number of queued batches, so completion is measured in
                // batches; increments made earlier stay in progress.
                myArg.count = sa.sqlList.Count;
                OnCreateChanged(myArg);
                if (pIsParse)
                {
                    // SET PARSEONLY ON makes the server check the syntax of the following batches
                    // without compiling or running them, which is how ParseSQL validates a script.
                    sa.executeNonQuery("SET PARSEONLY  ON", false);
                }
                for (int i = 0; i < sa.sqlList.Count; i++)
                {
                    try
                    {
                        sa.executeSqlString(i, false);
                    }
                    catch (Exception ex)
                    {
                        // Stops at the first failing batch. Batches before it stay applied, since
                        // no transaction is opened here.
                        myInfo = ex.Message + " Execution failed, please check the sql file is correct and try again!";
                        return false;
                    }
                    myArg.progress++;
                    OnCreateChanged(myArg);
                }
                if (pIsParse)
                {
                    sa.executeNonQuery("SET PARSEONLY  OFF", false);
                }
                return true;
            }
            catch (Exception ex)
            {
                myInfo = ex.Message;
                return false;
            }
            finally
            {
                // Reports completion, then closes and disposes the agent on every path.
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
                sa.closeConnection();
                sa.Dispose();
            }
        }

        /// <summary>得到数据库名称列表
        /// 
        /// 采用2000的 [] 代表别名
        /// 
        /// </summary>
        /// <param name="dbConnString"></param>
        /// <returns></returns>
        public ArrayList GetDatabaseList(string dbConnString)
        {
            // Applies the same dbid filter on sysdatabases as SQLDBManager.getDatabaseList. Only
            // SqlException is caught: its message goes to myInfo and the names read so far are
            // returned. Other exceptions propagate after the agent is disposed.
            SqlAgent sa = new SqlAgent();
            ArrayList result = new ArrayList();
            try
            {
                try
                {
                    sa.createConnectionManager(SupportDb.MSSQL, dbConnString);
                    sa.addSelect("name");
                    sa.addConditionB("dbid", 4, CompareType.GREATER_NOT_EQUAL, LogicType.AND, "Database ID");
                    SqlDataReader read = sa.read("sysdatabases");
                    if (read.HasRows)
                    {
                        while (read.Read())
                        {
                            result.Add(read.GetString(0));
                        }
                    }
                }
                catch (SqlException E)
                {
                    myInfo = "Error reading database name list:" + E.Message;
                }
                return result;
            }
            finally
            {
                sa.Dispose();
            }
        }

        /// <summary> 解析Sql脚本
        /// 
        /// 强制使用USE,禁止使用ConnectionString.InitialCatalog
        /// 强制有Go的分割符
        /// DbName不能为空
        /// 
        /// </summary>
        /// <param name="dbName"></param>
        /// <param name="strSql"></param>
        /// <param name="connString"></param>
        /// <returns></returns>
        public bool ParseSQL(string dbName, string strSql, string connString)
        {
            // Validates strSql by sending it with PARSEONLY on. The connection still opens with
            // dbName as its catalog, so the database must exist.
            return ExecuteSql(dbName, strSql, connString, true);
        }

        /// <summary>升级数据库
        /// 
        /// 强制使用USE,禁止使用ConnectionString.InitialCatalog
        /// 强制有Go的分割符
        /// DbName不能为空
        /// 
        /// </summary>
        /// <param name="dbName"></param>
        /// <param name="strSql"></param>
        /// <param name="connString"></param>
        /// <returns></returns>
        public bool UpdateDatabase(string dbName, string strSql, string connString)
        {
            // Runs strSql in dbName for real; nothing is rolled back or dropped when a batch
            // fails.
            return ExecuteSql(dbName, strSql, connString, false);
        }

        /// <summary>备份数据库
        /// 
        /// 形式，先创建一个设备，然后备份到设备里。
        /// 四步，创建数据设备，创建日志设备，备份数据，备份日志。
        /// offline database wizard
        /// 在BackupPath目录下生成 *.dat文件
        /// 
        /// </summary>
        /// <param name="DbNameList">数据库名称列表,不能空</param>
        /// <param name="BackupPath">备份目录,可以为空,设置路径将被覆盖</param>
        /// <param name="ConnString">数据库连接字符串,不能为空</param>
        /// <returns></returns>
        public bool BackUpDatabase(ArrayList DbNameList, string BackupPath, string ConnString)
        {
            // BackupPath falls back to backupPath; with neither set, the method returns false
            // before connecting.
            if (BackupPath == null || BackupPath.Length == 0)
            {
                BackupPath = backupPath;
            }
            if (BackupPath == null || BackupPath.Length == 0)
            {
                myInfo = "Set the backup directory first!";
                return false;
            }

            // This local shadows the myArg field, so a backup never disturbs the progress of a
            // create run.
            FireEventArgs myArg = new FireEventArgs(0, 0);
            myArg.count = 20;

            // The suffix makes device and file names unique per run. It comes from
            // DateTime.Now in a fixed digits-only format, so no culture separators appear.
            string backupTimeMark = DateTime.Now.ToString("yyyyMMddHHmmss") + DateTime.Now.Millisecond.ToString();
            backupTimeMark = Regex.Replace(backupTimeMark, ":", "");
            backupTimeMark = Regex.Replace(backupTimeMark, "-", "");
            backupTimeMark = Regex.Replace(backupTimeMark, " ", "");

            SqlAgent sa1 = new SqlAgent();
            // The agent is built from ConnString as given, outside the try, so a failure here
            // propagates instead of returning false.
            sa1.createConnectionManager(ConnString);
            myArg.progress = 4;
            OnCreateChanged(myArg);
            try
            {
                // For each database, four statements are queued: a disk dump device for the data
                // and one for the log, both named from the database name plus the time mark, then
                // BACKUP DATABASE and BACKUP LOG to those devices. Files land at BackupPath + name
                // + mark + '.dat' and + 'log.dat', so BackupPath needs a trailing separator.
                // BACKUP LOG needs the full or bulk-logged recovery model, which CreateEmptyDB
                // sets. The devices stay registered afterwards.
                foreach (string dbName in DbNameList)
                {
                    string sql = "EXEC sp_addumpdevice 'disk', '" + escapeLiteral(dbName + backupTimeMark) + "',";
                    sql += "'" + escapeLiteral(BackupPath + dbName + backupTimeMark) + ".dat'";
                    sa1.addSqlString(sql);

                    sql = "EXEC sp_addumpdevice 'disk', '" + escapeLiteral(dbName + backupTimeMark) + "log',";
                    sql += "'" + escapeLiteral(BackupPath + dbName + backupTimeMark) + "log.dat'";
                    sa1.addSqlString(sql);

                    sql = "BACKUP DATABASE [" + escapeName(dbName) + "] TO ";
                    sql += "[" + escapeName(dbName + backupTimeMark) + "]";
                    sa1.addSqlString(sql);

                    sql = "BACKUP LOG [" + escapeName(dbName) + "] TO ";
                    sql += "[" + escapeName(dbName + backupTimeMark) + "log]";
                    sa1.addSqlString(sql);

                    myArg.progress++;
                    OnCreateChanged(myArg);

                    // On success, the lambda clears the queue so the next database starts from an
                    // empty list. A false result becomes an exception through throwIfFalse and is
                    // caught below, leaving earlier databases backed up and myInfo set.
                    sa1.executeMySqlList(false, false).trueNext(x =>
                    {
                        sa1.clearSqlString();
                        myArg.progress++;
                    }).throwIfFalse();
                }
                return true;
            }
            catch (Exception ex)
            {
                myInfo = ex.Message;
                return false;
            }
            finally
            {
                myArg.progress = 25;
                OnCreateChanged(myArg);
                sa1.Dispose();
            }
        }

        /// <summary>
        /// Works the same as SQLDBManager.escapeName: ']' is doubled for use inside brackets, and
        /// null stays null.
        /// </summary>
        private static string escapeName(string pName)
        {
            return pName?.Replace("]", "]]");
        }

        /// <summary>
        /// Works the same as SQLDBManager.escapeLiteral: a single quote is doubled for use inside
        /// literals, and null stays null.
        /// </summary>
        private static string escapeLiteral(string pValue)
        {
            return pValue?.Replace("'", "''");
        }
    }

    /// <summary>Sql管理器
    /// 
    /// </summary>
    [Obsolete("Function is gradually transferred to SQLDBManager")]
    public class SqlManager
    {
        /// <summary>
        /// Single shared instance, created on the first read of getOne. The class keeps no other
        /// state, and each method takes its own connection string.
        /// </summary>
        private static SqlManager _one;

        public static SqlManager getOne
        {
            get
            {
                if (_one == null)
                {
                    _one = new SqlManager();
                }
                return _one;
            }
        }

        /// <summary>获取当前连接的SPID
        /// </summary>
        /// <returns></returns>
        public int getMySPID(string pConnectionString)
        {
            // ChangeDatabase switches to master whatever catalog pConnectionString names. The
            // returned id belongs to this connection, which is closed before the method returns.
            using (SqlConnection sqlConn = new SqlConnection(pConnectionString))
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
        /// <param name="pConnectionString"></param>
        /// <param name="dbName"></param>
        /// <returns></returns>
        public int getDBProcess(string pConnectionString, string dbName)
        {
            // Counts the sessions on dbName the way SQLDBManager.getDBProcess does, but on the
            // caller's connection string switched to master. A null dbName gives 0.
            using (SqlConnection sqlConn = new SqlConnection(pConnectionString))
            {
                try
                {
                    sqlConn.Open();
                    sqlConn.ChangeDatabase("master");
                    SqlCommand sqlcmd = new SqlCommand();
                    sqlcmd.Connection = sqlConn;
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
        /// <param name="pConnectionString"></param>
        /// <param name="dbName"></param>
        public void killDBProcess(string pConnectionString, string dbName)
        {
            // Follows the same steps as SQLDBManager.killDBProcess: read its own spid, list the
            // database's sessions, close the reader and clear parameters, then KILL each session
            // except its own.
            using (SqlConnection sqlConn = new SqlConnection(pConnectionString))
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
                    mds.Close();
                    sqlcmd.Parameters.Clear();
                    // With no session on the database nothing is killed.
                    if (mSpidList.Count < 1)
                    {
                        return;
                    }

                    for (int i = 0; i < mSpidList.Count; i++)
                    {
                        if (mSpidList[i] == mySpid)
                        {
                            continue;
                        }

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
    }
}
