/*
 * Handles SQL Server administration through SqlAgent: creating a database as an empty database
 * plus a script, dropping it again when the script fails, running GO-separated scripts (optionally
 * in parse-only mode), listing databases, and backing databases up with their logs. Failures are
 * reported by a false result and a message in info rather than by exceptions. Progress goes out
 * through CreateChanged as FireEventArgs with progress and count fields. CreateDB and its helpers
 * share one such object in myArg, each bumping progress and firing again. Database names are
 * placed into SQL text through the two escape helpers.
 */
using System;
using System.Collections;
using System.Data;
using System.Text.RegularExpressions;
using System.Data.SqlClient;
using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy.DBManager
{
    [Obsolete("功能逐步转移到SQLDBManager")]
    public class SqlMAgent
    {
        public virtual event CreateEventHandler CreateChanged;

        protected string DBServer = "";
        public int iError = 0;
        public string strError = "";
        protected SqlConnection sqlConn;

        private string myInfo = "";
        public string info
        {
            get { return myInfo; }
        }
        protected bool isDBcreate = false;
        public SqlCommand sqlcmd;

        private string _backupPath;
        public string backupPath
        {
            get { return _backupPath; }
        }
        private string _createPath;
        public string createPath
        {
            get { return _createPath; }
        }

        /// <summary>
        /// Shared progress state for CreateDB, CreateEmptyDB, RemoveDB and ExecuteSql. Each helper
        /// increments it and fires CreateChanged, so listeners see one running sequence.
        /// </summary>
        private FireEventArgs myArg;

        public SqlMAgent() { }

        protected virtual void OnCreateChanged(FireEventArgs e)
        {
            if (CreateChanged != null)
                CreateChanged(this, e);
        }

        /// <summary>
        /// Doubles ']' so a name stays inside a bracketed identifier, e.g. "a]b" becomes "a]]b",
        /// which is used as [a]]b]. Null passes through as null.
        /// </summary>
        private static string EscapeIdentifier(string name)
        {
            return name == null ? null : name.Replace("]", "]]");
        }

        /// <summary>
        /// Doubles single quotes for use inside N'...' literals, e.g. "O'Brien" becomes "O''Brien".
        /// </summary>
        private static string EscapeLiteral(string value)
        {
            return value == null ? null : value.Replace("'", "''");
        }

        /// <summary>
        /// 将一个从DBmanager获得的sql存储文件建立为一个实际的数据库,如果连接存储服务器不为空则改为本地数据库
        /// </summary>
        /// <param name="dbName">数据库名</param>
        /// <param name="strSql">sql语句</param>
        /// <param name="connString">传统连接字符串(本机可连接)</param>
        /// <returns></returns>
        public bool CreateDB(string dbName, string strSql, string connString)
        {
            // Progress starts at 1 of an assumed 20. ExecuteSql later replaces count with its
            // batch count.
            myArg = new FireEventArgs(0, 0);
            myArg.count = 20;  //创建数据库占用20个机时
            myArg.progress = 1;
            try
            {

                // An existing database makes this fail, so CreateDB never writes into a database
                // that is already there.
                if (CreateEmptyDB(dbName, connString))
                {
                    if (string.IsNullOrEmpty(strSql))
                    {
                        // An empty script leaves just the empty database and counts as success.
                        return true;
                    }
                    if (ExecuteSql(dbName, strSql, connString, false))
                    {
                        return true;
                    }
                    // Drops the half-built database after a failed script. When the drop succeeds,
                    // info still holds ExecuteSql's error message.
                    RemoveDB(dbName, connString);
                    return false;
                }
                return false;
            }
            finally
            {
                // Runs even on an exception, so listeners always get a final event with progress
                // equal to count.
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
            }
        }

        /// <summary>
        /// 在数据库连接字符串中更改某一属性
        /// </summary>
        /// <param name="connString"></param>
        /// <param name="element"></param>
        /// <param name="newValue"></param>
        /// <returns></returns>
        public string ReplaceElement(string connString, string element, string newValue)
        {
            // The element name goes into the pattern unescaped and the value runs up to the next
            // ';'; when the element is absent, the string comes back unchanged.
            Regex r = new Regex(element + @"=([^;]+);?");
            // Example: ReplaceElement("Server=a;Database=b", "Database", "c") matches "Database=b"
            // and returns "Server=a;Database=c;"; a trailing ';' is always appended to the
            // replacement. The match is case-sensitive.
            newValue = element + "=" + newValue + ";";
            return r.Replace(connString, newValue);
        }

        /// <summary>
        /// 删除数据库
        /// </summary>
        /// <param name="DbName"></param>
        /// <param name="dbConnString"></param>
        /// <returns></returns>

        private bool RemoveDB(string DbName, string dbConnString)
        {
            SqlAgent sAgent = new SqlAgent();

            try
            {
                sAgent.createConnectionManager(SupportDb.sqlServer, dbConnString);
                sAgent.addCondition("name", DbName, CompareType.Equal, "");
                sAgent.objectName = "sysdatabases";
                // Looks the name up in sysdatabases first; a missing database yields false with a
                // message instead of a failed DROP.
                if (sAgent.getCount() == 0)
                {
                    myInfo = "当前数据库已不存在!";
                    return false;
                }
                myArg.progress++;
                OnCreateChanged(myArg);
                sAgent.clearCondition();

                string sql;

                sql = "DROP DATABASE [" + EscapeIdentifier(DbName) + "]";

                sAgent.clearParameter();
                sAgent.addSqlString(sql);
                if (sAgent.executeSqlString(false, false).mResult == EMSuccessFail.resultSuccess)
                {
                    return true;
                }
                myInfo = "创建数据库时出错:" + sAgent.info;
                return false;
            }
            catch (Exception exp)
            {
                // Any exception ends in false and leaves info as it was.
                return false;
            }
            finally
            {
                // Runs on every path, including success, so the progress reaches count here.
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);

                sAgent.Dispose();
            }
        }

        /// <summary>
        /// 建立一个空数据库
        /// </summary>
        /// <param name="DbName"></param>
        /// <param name="dbConnString"></param>
        /// <returns></returns>
        private bool CreateEmptyDB(string DbName, string dbConnString)
        {
            SqlAgent sAgent = new SqlAgent();

            try
            {
                sAgent.createConnectionManager(SupportDb.sqlServer, dbConnString);
                //'如果数据库已经存在,返回
                sAgent.addCondition("name", DbName, CompareType.Equal, "");
                sAgent.objectName = "sysdatabases";
                // Refuses an existing name and sets the message in info.
                if (sAgent.getCount() > 0)
                {
                    myInfo = "当前数据库已存在,请尝试其他名称";
                    return false;
                }
                myArg.progress++;
                OnCreateChanged(myArg);

                //'获得当前数据库路径
                sAgent.clearCondition();
                // Without a createPath, the data directory is taken from master's file name. For
                // example, "C:\Data\master.mdf" gives "C:\Data\". If the name has no backslash,
                // LastIndexOf returns -1 and the path becomes empty.
                string dbPath = createPath;
                if ((dbPath == null) || (dbPath.Length == 0))
                {
                    sAgent.addCondition("name", "Master", CompareType.Equal, "");
                    sAgent.addSelect("filename");
                    if (sAgent.selectOne("sysdatabases"))
                    {
                        string strTemp = sAgent["filename"].ToString();
                        int i = strTemp.LastIndexOf("\\");
                        dbPath = strTemp.Substring(0, i + 1);
                    }
                    else
                    {
                        myInfo = "无法读取数据库安装路径!";
                        return false;
                    }
                }
                myArg.progress++;
                OnCreateChanged(myArg);
                sAgent.clearCondition();

                //'创建数据库
                string sql;
                string quotedName = EscapeIdentifier(DbName);
                string literalName = EscapeLiteral(DbName);
                // The file name is the directory plus the database name, e.g. "C:\Data\" and
                // "Shop" give "C:\Data\Shop_Data.MDF" and "C:\Data\Shop_Log.LDF".
                string literalFile = EscapeLiteral(dbPath + DbName);

                sAgent.clearParameter();
                // SIZE without a unit means megabytes: 2 MB of data and 1 MB of log, each growing
                // by 10%. The collation is fixed.
                sql = "CREATE DATABASE [" + quotedName + "] ON PRIMARY (NAME = N'" + literalName + "_Data',";
                sql = sql + " FILENAME = N'" + literalFile + "_Data.MDF' , ";
                sql += " SIZE = 2, FILEGROWTH = 10%) ";
                sql = sql + " LOG ON (NAME = N'" + literalName + "_Log', ";
                sql = sql + " FILENAME = N'" + literalFile + "_Log.LDF' , ";
                sql += " SIZE = 1, FILEGROWTH = 10%)";
                sql += " COLLATE Chinese_PRC_CI_AS;";
                // The options by ALTER DATABASE, which every server version takes (newer ones have
                // no sp_dboption): autoclose off, bulkcopy and trunc. log off (full recovery), torn
                // page detection on.
                sql = sql + " ALTER DATABASE [" + quotedName + "] SET AUTO_CLOSE OFF;";
                sql = sql + " ALTER DATABASE [" + quotedName + "] SET RECOVERY FULL;";
                sql = sql + " ALTER DATABASE [" + quotedName + "] SET TORN_PAGE_DETECTION ON;";

                myArg.progress++;
                OnCreateChanged(myArg);

                // The CREATE and ALTER statements go in as a single entry. The loop below runs
                // each entry and stops at the first exception, with a message.
                sAgent.addSqlString(sql);


                for (int i = 0; i < sAgent.sqlList.Count; i++)
                {
                    try
                    {
                        sAgent.executeSqlString(i, false);
                    }
                    catch (Exception exp)
                    {
                        myInfo = "数据库创建失败,请检查sql文件是否正确,然后重新尝试!" + exp.Message;
                        return false;
                    }
                    myArg.progress++;
                    OnCreateChanged(myArg);
                }

                return true;
            }
            catch (Exception exp)
            {
                // Forces the progress to count on an unexpected error and returns false without a
                // message. CreateDB's finally then fires once more.
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);

                return false;
            }
            finally
            {
                sAgent.Dispose();
            }
        }


        /// <summary>
        /// 执行sql语句及存储过程
        /// </summary>
        /// <param name="DbName"></param>
        /// <param name="dbConnString"></param>
        /// <returns></returns>

        private bool ExecuteSql(string DbName, string strSql, string dbConnString, bool pIsParse)
        {
            // A direct call through ParseSQL or UpdateDatabase may find no progress object, so one
            // is created here. Once created, the same object is reused by later calls.
            if (myArg == null)
            {
                myArg = new FireEventArgs(20, 0);
            }
            SqlAgent sAgent = new SqlAgent();

            try
            {
                // Switches only the initial catalog, so the script runs inside the target database
                // and all other connection settings are kept.
                SqlConnectionStringBuilder sb = new SqlConnectionStringBuilder(dbConnString);
                sb.InitialCatalog = DbName;
                sAgent.createConnectionManager(SupportDb.sqlServer, sb.ConnectionString);
                sAgent.openConnection();
                myArg.progress++;
                OnCreateChanged(myArg);

                // A line holding only "GO" (plus whitespace) becomes a backtick, and the text is
                // then split on backticks. For example, "CREATE TABLE t(a int)\nGO\nINSERT ..."
                // gives two batches. The pattern is case-sensitive, and any backtick already in
                // the script also acts as a separator.
                strSql = Regex.Replace(strSql, @"^\s*GO\s*$", "`", RegexOptions.Multiline);
                char[] split = "`".ToCharArray();
                string[] sqlArray = strSql.Split(split);
                foreach (string sql in sqlArray)
                {
                    if (!string.IsNullOrEmpty(sql))
                    {
                        sAgent.addSqlString(sql, true);
                    }
                }
                // From here on, progress advances once per batch, so count becomes the number of
                // batches.
                myArg.count = sAgent.sqlList.Count;
                OnCreateChanged(myArg);
                if (pIsParse)
                {
                    // With PARSEONLY on, SQL Server checks each batch's syntax without executing
                    // it.
                    sAgent.executeNonQuery("SET PARSEONLY  ON");
                }
                for (int i = 0; i < sAgent.sqlList.Count; i++)
                {
                    try
                    {
                        // Stops at the first failing batch, putting the exception message in info.
                        sAgent.executeSqlString(i, false);
                    }
                    catch (Exception exp)
                    {
                        myInfo = exp.Message + "执行失败,请检查sql文件是否正确,然后重新尝试!";
                        return false;
                    }
                    myArg.progress++;
                    OnCreateChanged(myArg);
                }
                if (pIsParse)
                {
                    sAgent.executeNonQuery("SET PARSEONLY  OFF");
                }
                return true;
            }
            catch (Exception exp)
            {
                myInfo = exp.Message;
                return false;
            }
            finally
            {
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
                sAgent.closeConnection();
                sAgent.Dispose();
            }
        }

        /// <summary>
        /// 检验连接字符串是否正确,如正确,返回所有数据库名称,错误时无返回值
        /// </summary>
        /// <param name="dbConnString"></param>
        /// <returns></returns>
        public ArrayList GetDatabaseList(string dbConnString)
        {
            // Always returns the list: it is empty or partial after a SqlException, whose message
            // goes to info. Other exceptions propagate after Dispose.
            SqlAgent sAgent = new SqlAgent();
            ArrayList DbList = new ArrayList();
            try
            {
                //'获得主机可用数据库列表
                sAgent.createConnectionManager(SupportDb.sqlServer, dbConnString);
                sAgent.addSelect("name");
                // Only databases with dbid above 4 are listed.
                sAgent.addConditionB("dbid", 4, CompareType.Big, LogicType.none, "数据库ID");
                SqlDataReader sDr = sAgent.read("sysdatabases");
                if (sDr.HasRows)
                {
                    while (sDr.Read())
                    {
                        // Column 0 is the selected name column.
                        DbList.Add(sDr.GetString(0));
                    }
                }
            }
            catch (SqlException exp)
            {
                myInfo = "读取数据库名称列表时出错:" + exp.Message;
            }
            finally
            {

                sAgent.Dispose();
            }
            return DbList;
        }

        public bool ParseSQL(string dbName, string strSql, string connString)
        {
            // Uses the parse-only path against dbName, so that database must already exist for the
            // connection to open.
            return ExecuteSql(dbName, strSql, connString, true);
        }


        /// <summary>
        /// 主程序接口:升级数据库结构和数据
        /// </summary>
        /// <param name="dbName"></param>
        /// <param name="strSql"></param>
        /// <param name="connString"></param>
        /// <returns></returns>

        public bool UpdateDatabase(string dbName, string strSql, string connString)
        {
            // Runs the script in an existing database. Unlike CreateDB, nothing is dropped when a
            // batch fails.
            return ExecuteSql(dbName, strSql, connString, false);
        }

        /// <summary>
        /// 备份数据库
        /// </summary>
        /// <param name="DbNameList"></param>
        /// <param name="BackupPath"></param>
        /// <param name="ConnString"></param>
        /// <returns></returns>
        public bool BackUpDatabase(ArrayList DbNameList, string BackupPath, string ConnString)
        {
            // An empty argument falls back to the backupPath property. If both are empty, the
            // method returns false with a message.
            if ((BackupPath == null) || (BackupPath.Length == 0))
            {
                BackupPath = backupPath;
            }
            if ((BackupPath == null) || (BackupPath.Length == 0))
            {
                myInfo = "请先设置备份目录!";
                return false;
            }

            // Uses its own progress object, not myArg: count is 20, and the finally block reports
            // progress 25.
            FireEventArgs ea = new FireEventArgs(0, 0);
            ea.count = 20;
            //如:"20030915150955"
            string sTempFilename = DateTime.Now.ToString("yyyyMMddHHmmss") + DateTime.Now.Millisecond.ToString();
            sTempFilename = Regex.Replace(sTempFilename, ":", "");
            sTempFilename = Regex.Replace(sTempFilename, "-", "");
            sTempFilename = Regex.Replace(sTempFilename, " ", "");
            SqlAgent sAgent = new SqlAgent();
            sAgent.createConnectionManager(ConnString);
            ea.progress = 4;
            OnCreateChanged(ea);

            try
            {
                // For each database, two disk dump devices are registered. With BackupPath
                // "D:\Bak\", database "Shop" and stamp S, device "ShopS" writes to
                // "D:\Bak\ShopS.dat" and device "ShopSlog" writes to "D:\Bak\ShopSlog.dat".
                // BackupPath is concatenated directly, so it needs its trailing separator.
                foreach (string dbName in DbNameList)
                {
                    string sql = "EXEC sp_addumpdevice 'disk', '" + EscapeLiteral(dbName + sTempFilename) + "',";
                    sql = sql + "'" + EscapeLiteral(BackupPath + dbName + sTempFilename) + ".dat'";
                    sAgent.addSqlString(sql);
                    sql = "EXEC sp_addumpdevice 'disk', '" + EscapeLiteral(dbName + sTempFilename) + "log',";
                    sql = sql + "'" + EscapeLiteral(BackupPath + dbName + sTempFilename) + "log.dat'";
                    sAgent.addSqlString(sql);
                    sql = "BACKUP DATABASE [" + EscapeIdentifier(dbName) + "] TO ";
                    sql = sql + "[" + EscapeIdentifier(dbName + sTempFilename) + "]";
                    sAgent.addSqlString(sql);
                    // SQL Server accepts BACKUP LOG only under the full or bulk-logged recovery
                    // model, which CreateEmptyDB sets to full.
                    sql = "BACKUP LOG [" + EscapeIdentifier(dbName) + "] TO ";
                    sql = sql + "[" + EscapeIdentifier(dbName + sTempFilename + "log") + "]";
                    sAgent.addSqlString(sql);
                    ea.progress++;
                    OnCreateChanged(ea);
                    // The four statements for one database run together. A failure returns false
                    // at once, skipping the remaining databases without setting info.
                    if (sAgent.executeSqlString(false, false).mResult == EMSuccessFail.resultSuccess)
                    {
                        //在这里就要清除,不能用autoclear,否则在删除库时会关闭连接
                        sAgent.clearSqlString();
                        ea.progress++;
                    }
                    else
                    {
                        return false;
                    }
                }
                return true;
            }
            catch (Exception exp)
            {
                myInfo = exp.Message;
                return false;
            }
            finally
            {
                ea.progress = 25;
                OnCreateChanged(ea);
                sAgent.Dispose();
            }
        }
    }
}
