/*
 * Administers SQL Server databases through SqlAgent. It creates an empty database and runs a setup
 * script into it, runs or only parses scripts split on GO lines, lists user databases, and backs
 * databases up to disk devices. Each operation opens its own SqlAgent, disposes it in finally, and
 * on failure returns false and leaves a message in info instead of throwing. Progress goes out
 * through CreateChanged as a FireEventArgs with count and progress. CreateDB and its helpers share
 * the myArg field, so steps from CreateEmptyDB, ExecuteSql and RemoveDB add up on one object.
 */
using System;
using System.Collections;
using System.Data;
using System.Data.SqlClient;
using System.Text;
using System.Text.RegularExpressions;
using Lorvinix.DBProxy.DBManager;

namespace Lorvinix.DBProxy.DBManager
{
    [Obsolete("功能逐步转移到SQLDBManager")]
    public class SqlMAgent
    {
        #region 字段定义
        /// <summary>
        /// 数据服务器
        /// </summary>
        protected String DBServer = "";
        /// <summary>
        /// 当前正在使用的数据库
        /// </summary>
        protected SqlConnection sqlConn = null;
        /// <summary>
        /// 当前数据库状态
        /// </summary>
        protected bool isDBcreate;
        /// <summary>
        /// 返回错误代码
        /// </summary>
        public int iError = 0;
        /// <summary>
        /// 返回错误消息
        /// </summary>
        public string strError = "";
        /// <summary>
        /// 返回系统消息
        /// </summary>
        private string myInfo = "";
        public SqlCommand sqlcmd;
        /// <summary>
        /// Fallback backup folder for BackUpDatabase when its path argument is empty.
        /// </summary>
        private string _backupPath;
        /// <summary>
        /// Folder for new data and log files; when empty, CreateEmptyDB uses the folder of master's
        /// data file.
        /// </summary>
        private string _createPath;
        /// <summary>
        /// Progress object shared by CreateDB and the helpers it calls; BackUpDatabase uses its own
        /// local one instead.
        /// </summary>
        private FireEventArgs myArg = null;

        #endregion

        #region 属性定义
        public string info
        {
            get { return myInfo; }
        }
        public string backupPath
        {
            get { return _backupPath; }
        }
        public string createPath
        {
            get { return _createPath; }
        }
        #endregion
        #region 事件定义
        public virtual event CreateEventHandler CreateChanged;
        /// <summary>
        /// Handlers run synchronously on the calling thread; with none attached, nothing happens.
        /// </summary>
        protected virtual void OnCreateChanged(FireEventArgs e)
        {
            if (CreateChanged != null)
                CreateChanged(this, e);
        }
        #endregion


        #region 方法定义
        /// <summary>
        /// 转义SQL标识符中的右方括号
        /// </summary>
        private static string QuoteName(string pName)
        {
            // Doubles ] so that a name placed inside [...] cannot end the bracket early: a]b
            // becomes a]]b. Null is returned as null.
            return pName == null ? pName : pName.Replace("]", "]]");
        }

        /// <summary>
        /// 转义SQL字符串中的单引号
        /// </summary>
        private static string QuoteLiteral(string pValue)
        {
            // Doubles single quotes for use inside '...' literals: it's becomes it''s. Null is
            // returned as null.
            return pValue == null ? pValue : pValue.Replace("'", "''");
        }

        #region 数据库初始化

        /// <summary>
        /// Creates the empty database, then runs strSql in it, and drops the new database again if
        /// the script fails. count starts at 20, but ExecuteSql resets it to the number of script
        /// batches. The finally block sets progress to count and fires once more, so listeners get
        /// a final event on success, failure or exception.
        /// </summary>
        public bool CreateDB(String dbName, String strSql, String connString)
        {
            myArg = new FireEventArgs(0, 0);
            myArg.count = 20;
            myArg.progress = 1;
            try
            {
                if (CreateEmptyDB(dbName, connString) == true)
                {
                    if (string.IsNullOrEmpty(strSql))
                    {
                        return true;
                    }
                    else if (ExecuteSql(dbName, strSql, connString, false) == true)
                    {
                        return true;
                    }
                    else
                    {
                        //如果创建时失败，则将已创建的数据库移除
                        RemoveDB(dbName, connString);
                        return false;
                    }
                }
                else
                {
                    return false;
                }
            }
            finally
            {
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
            }
        }
        /// <summary>
        /// Replaces the first value of "element=value;" in a connection string. The value runs up
        /// to the next ';'. element goes into the pattern unescaped.
        /// </summary>
        public string ReplaceElement(string connString, string element, string newValue)
        {
            // Regex.Replace rewrites every match and always writes a trailing ';': element
            // Database with value new turns Server=a;Database=old into Server=a;Database=new;.
            // Matching is case-sensitive.
            Regex regex = new Regex(element + "=([^;]+);?");
            newValue = element + "=" + newValue + ";";
            string result = regex.Replace(connString, newValue);

            return result;
        }

        private bool RemoveDB(string DbName, string dbConnString)
        {
            SqlAgent mda = new SqlAgent();
            try
            {
                mda.connectionString = dbConnString;
                mda.addCondition("name", DbName, CompareType.Equal, "");
                mda.objectName = "sysdatabases";
                // A zero count means the database is already gone, so nothing is dropped.
                if (mda.getCount() == 0)
                {
                    myInfo = "当前数据库已不存在!";
                    return false;
                }
                myArg.progress++;
                OnCreateChanged(myArg);

                mda.clearCondition();
                mda.clearParameter();
                String dropSql = "DROP DATABASE [" + QuoteName(DbName) + "]";

                mda.addSqlString(dropSql);

                // An empty string from executeSqlString counts as success; anything else is
                // treated as an error, and mda.info becomes the message.
                if (mda.executeSqlString(false, false).Length == 0)
                {
                    return true;
                }
                else
                {
                    myInfo = "创建数据库时出错:" + mda.info;
                    return false;
                }
            }
            catch (System.Exception ex)
            {
                return false;
            }
            finally
            {
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
                mda.Dispose();
            }
        }

        private bool CreateEmptyDB(String DbName, String dbConnString)
        {
            SqlAgent mda = new SqlAgent();

            try
            {
                mda.connectionString = dbConnString;
                mda.addCondition("name", DbName, CompareType.Equal, "");
                mda.objectName = "sysdatabases";
                // An existing database with that name stops creation before anything is changed.
                if (mda.getCount() > 0)
                {
                    myInfo = "当前数据库已存在,请尝试其他名称";
                    return false;
                }
                myArg.progress++;
                OnCreateChanged(myArg);

                mda.clearCondition();
                string dataPath = createPath;
                if (dataPath == null || dataPath.Length == 0)
                {
                    mda.addCondition("name", "Master", CompareType.Equal, "");
                    mda.addSelect("filename");
                    if (mda.selectOne("sysdatabases"))
                    {
                        string masterpath = mda["filename"].ToString();
                        // Keeps everything up to and including the last backslash of master's file
                        // name, so the new files land next to master's. With no backslash,
                        // LastIndexOf gives -1 and the folder becomes empty.
                        int i = masterpath.LastIndexOf("\\");
                        dataPath = masterpath.Substring(0, i + 1);
                    }
                    else
                    {
                        myInfo = "无法读取数据库安装路径!";
                        return false;
                    }
                }
                myArg.progress++;
                OnCreateChanged(myArg);

                mda.clearCondition();
                mda.clearParameter();
                string sql = "";

                // Files are named dataPath + name + _Data.MDF and _Log.LDF, so dataPath must end
                // with a separator. Initial sizes are 2 MB and 1 MB, each growing by 10% at a
                // time.
                sql = "CREATE DATABASE [" + QuoteName(DbName) + "] ON PRIMARY (NAME = N'" + QuoteLiteral(DbName) + "_Data',";
                sql += " FILENAME = N'" + QuoteLiteral(dataPath + DbName) + "_Data.MDF' , ";
                sql += " SIZE = 2, FILEGROWTH = 10%) ";
                sql += " LOG ON (NAME = N'" + QuoteLiteral(DbName) + "_Log', ";
                sql += " FILENAME = N'" + QuoteLiteral(dataPath + DbName) + "_Log.LDF' , ";
                sql += " SIZE = 1, FILEGROWTH = 10%)";
                sql += " COLLATE Chinese_PRC_CI_AS;";
                // The options by ALTER DATABASE, which every server version takes (newer ones have
                // no sp_dboption): autoclose off, bulkcopy and trunc. log off (full recovery), torn
                // page detection on.
                sql += " ALTER DATABASE [" + QuoteName(DbName) + "] SET AUTO_CLOSE OFF;";
                sql += " ALTER DATABASE [" + QuoteName(DbName) + "] SET RECOVERY FULL;";
                sql += " ALTER DATABASE [" + QuoteName(DbName) + "] SET TORN_PAGE_DETECTION ON;";
                myArg.progress++;
                OnCreateChanged(myArg);

                mda.addSqlString(sql);
                // Each queued entry runs in turn; the first exception stops creation with a
                // message, and progress steps once per entry.
                for (int i = 0; i < mda.sqlList.Count; i++)
                {
                    try
                    {
                        mda.executeSqlString(i, false);
                    }
                    catch (System.Exception ex)
                    {
                        myInfo = "数据库创建失败,请检查sql文件是否正确,然后重新尝试!" + ex.Message;
                        return false;
                    }
                    myArg.progress++;
                    OnCreateChanged(myArg);

                }
                return true;
            }
            catch (System.Exception ex)
            {
                // Any other failure ends progress at count before returning false.
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);
                return false;
            }
            finally
            {
                mda.Dispose();
            }

        }

        private bool ExecuteSql(String DbName, string strSql, String dbConnString, bool pIsParse)
        {
            // ParseSQL and UpdateDatabase on a fresh instance arrive here with no progress object;
            // after CreateDB, the shared one is reused.
            if (myArg == null)
            {
                myArg = new FireEventArgs(20, 0);
            }
            SqlAgent mda = new SqlAgent();
            try
            {
                SqlConnectionStringBuilder tempSCB = new SqlConnectionStringBuilder(dbConnString);
                // Keeps the server, login and other settings of the given string and points only
                // the catalog at the target database, which must already exist.
                tempSCB.InitialCatalog = DbName;

                mda.connectionString = tempSCB.ConnectionString;
                mda.openConnection();
                myArg.progress++;
                OnCreateChanged(myArg);

                // A line holding only "GO" is a batch separator, matched case-sensitively. The
                // text is then split on the backtick, so a backtick already in the script also
                // splits a batch.
                strSql = Regex.Replace(strSql, @"^\s*GO\s*$", "`", RegexOptions.Multiline);
                char[] splitChar = "`".ToCharArray();

                foreach (string s in strSql.Split(splitChar))
                {
                    // Only zero-length pieces are skipped; pieces holding only whitespace are
                    // still passed to addSqlString as batches.
                    if (!string.IsNullOrEmpty(s))
                    {
                        mda.addSqlString(s, true);
                    }
                }
                // count becomes the number of queued batches (a script split into 3 pieces gives
                // 3), so progress advances one step per batch.
                myArg.count = mda.sqlList.Count;
                OnCreateChanged(myArg);

                if (pIsParse == true)
                {
                    // PARSEONLY makes the server check syntax without running the batches. It is
                    // sent on the connection opened above, which stays open until finally, so it
                    // covers the batches below.
                    mda.executeNonQuery("SET PARSEONLY  ON");
                }

                for (int i = 0; i < mda.sqlList.Count; i++)
                { 
                    try
                    {
                        mda.executeSqlString(i, false);
                    }
                    catch (System.Exception err)
                    {
                        myInfo = err.Message + "执行失败,请检查sql文件是否正确,然后重新尝试!";
                        return false;
                    }
                    myArg.progress++;
                    OnCreateChanged(myArg);
                }

                if (pIsParse == true)
                {
                    mda.executeNonQuery("SET PARSEONLY  OFF");
                }

                return true;
            }
            catch (System.Exception ex)
            {
                myInfo = ex.Message;
                return false;
            }
            finally
            {
                myArg.progress = myArg.count;
                OnCreateChanged(myArg);

                mda.closeConnection();
                mda.Dispose();
            }

        }

        /// <summary>
        /// 获取数据库名称列表
        /// </summary>
        /// <param name="dbConnString"></param>
        /// <returns></returns>
        public ArrayList GetDatabaseList(string dbConnString)
        {
            SqlAgent mda = new SqlAgent();
            ArrayList myList = new ArrayList();

            // Only SqlException is caught: its message goes to info and the names read so far are
            // returned. Other exceptions propagate after the agent is disposed.
            try
            {
                mda.connectionString = dbConnString;
                mda.addSelect("name");
                // A dbid above 4 leaves out the first four database IDs, the system databases on
                // SQL Server.
                mda.addConditionB("dbid", 4, CompareType.Big, LogicType.none, "数据库ID");
                SqlDataReader mysdr = mda.read("sysdatabases");
                if (mysdr.HasRows)
                {
                    while (mysdr.Read())
                    {
                        // Column 0 is name, the only column selected.
                        myList.Add(mysdr.GetString(0));
                    }
                }
            }
            catch (SqlException s)
            {
                myInfo = "读取数据库名称列表时出错:" + s.Message;
            }
            finally
            {
                mda.Dispose();
            }
            return myList;
        }
        #endregion



        public bool ParseSQL(string dbName, string strSql, string connString)
        {
            // Runs the script against an existing database in parse-only mode, so nothing is
            // executed.
            return ExecuteSql(dbName, strSql, connString, true);
        }

        public bool UpdateDatabase(string dbName, String strSql, String connString)
        {
            // Runs the script for real; unlike CreateDB, a failure leaves the database in place
            // with earlier batches applied.
            return ExecuteSql(dbName, strSql, connString, false);
        }

        /// <summary>
        /// 备份数据库
        /// </summary>
        /// <param name="BackupPath"></param>
        /// <param name="DbNameList"></param>
        /// <param name="ConnString"></param>
        /// <returns></returns>
        public bool BackUpDatabase(ArrayList DbNameList, string BackupPath, string ConnString)
        {
            // An empty argument falls back to backupPath; if that is empty too, nothing runs.
            if (BackupPath == null || BackupPath.Length == 0)
            {
                BackupPath = backupPath;
            }
            if (BackupPath == null || BackupPath.Length == 0)
            {
                myInfo = "请先设置备份目录!";
                return false;
            }
            // A local progress object, so the shared myArg used by CreateDB is not touched;
            // progress starts at 4 and is set to 25 at the end.
            FireEventArgs myArg = new FireEventArgs(0, 0);
            myArg.count = 20;
            // Timestamp made from local time in a fixed digits-only format plus milliseconds. It
            // makes device and file names unique per run.
            string myTime = System.DateTime.Now.ToString("yyyyMMddHHmmss") + System.DateTime.Now.Millisecond.ToString();
            myTime = System.Text.RegularExpressions.Regex.Replace(myTime, ":", "");
            myTime = System.Text.RegularExpressions.Regex.Replace(myTime, "-", "");
            myTime = System.Text.RegularExpressions.Regex.Replace(myTime, " ", "");
            SqlAgent mda = new SqlAgent();
            mda.connectionString = ConnString;
            myArg.progress = 4;
            OnCreateChanged(myArg);
            try
            {
                foreach (string each in DbNameList)
                {
                    // Each database gets four statements: a data device and a log device, then
                    // BACKUP DATABASE and BACKUP LOG to them. BackupPath is joined directly, so it
                    // needs a trailing separator: with folder bak\ and database db1 at stamp T,
                    // the files are bak\db1T.dat and bak\db1Tlog.dat.
                    string BackupStr = "EXEC sp_addumpdevice 'disk', '" + QuoteLiteral(each + myTime) + "',";
                    BackupStr += "'" + QuoteLiteral(BackupPath + each + myTime) + ".dat'";
                    mda.addSqlString(BackupStr);
                    BackupStr = "EXEC sp_addumpdevice 'disk', '" + QuoteLiteral(each + myTime) + "log',";
                    BackupStr += "'" + QuoteLiteral(BackupPath + each + myTime) + "log.dat'";
                    mda.addSqlString(BackupStr);
                    BackupStr = "BACKUP DATABASE [" + QuoteName(each) + "] TO ";
                    BackupStr += "[" + QuoteName(each + myTime) + "]";
                    mda.addSqlString(BackupStr);
                    // BACKUP LOG fails for a database in simple recovery, which makes the whole
                    // call return false.
                    BackupStr = "BACKUP LOG [" + QuoteName(each) + "] TO ";
                    BackupStr += "[" + QuoteName(each + myTime + "log") + "]";
                    mda.addSqlString(BackupStr);
                    myArg.progress++;
                    OnCreateChanged(myArg);
                    // The four statements for this database run together. On success the queue is
                    // cleared for the next database; on failure the loop stops, and databases
                    // already done stay backed up.
                    if (mda.executeSqlString(false, false).Length == 0)
                    {
                        mda.clearSqlString();
                        myArg.progress++;
                    }
                    else
                    {
                        return false;
                    }
                }
                return true;
            }
            catch (System.Exception ex)
            {
                myInfo = ex.Message;
                return false;
            }
            finally
            {
                myArg.progress = 25;
                OnCreateChanged(myArg);
                mda.Dispose();
            }

        }

        #endregion
    }
}
