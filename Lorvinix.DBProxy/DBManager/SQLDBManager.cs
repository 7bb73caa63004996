/*
 * Administers SQL Server databases through the master catalog. It can create empty databases,
 * attach and detach data files, drop databases, back them up, list user databases and end other
 * sessions on a database. Each operation builds its own connection string from the stored one,
 * opens its own SqlAgent or SqlConnection and releases it before returning, so calls share only
 * the connection string, the progress scale and the progress event. Names and paths placed into
 * DDL text go through quoteName or quoteLiteral first. createDB chains createEmptyDB and
 * executeSql, and calls removeDB when the script throws.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;
using System.Data.SqlClient;
using System.Collections;
using System.Text.RegularExpressions;
using Lorvinix.ShareModule;
using System.Data;


namespace Lorvinix.DBProxy.DBManager
{
    /// <summary>
    /// Pairs a reflected property with its DBArmor attributes. mFieldName needs mFieldAttr to be
    /// set, because it reads mFieldAttr.mDBFiledName before falling back.
    /// </summary>
    public class FieldEntity
    {
        public DBArmor.DBFieldAttribute mFieldAttr;
        public System.Reflection.PropertyInfo mFieldInfo;
        public DBArmor.DBKeyAttribute mDBKey;
        public DBArmor.DBIndexAttribute mDBIndex;
        public DBArmor.DBUniqueAttribute mUnique;
        public String mFieldName
        {
            get
            {
                // A null or empty stored name falls back to the property name, so a property
                // Amount with no stored name maps to column Amount.
                return string.IsNullOrEmpty(mFieldAttr.mDBFiledName) ? mFieldInfo.Name : mFieldAttr.mDBFiledName;
            }
        }


    }
    /// <summary>
    /// The catalog in the stored connection string is always replaced. Administrative commands use
    /// master, and executeSql uses the database name it is given.
    /// </summary>
    public class SQLDBManager
    {
        /// <summary>
        /// Set once in the constructor and used as the template for every connection string built
        /// here; server and credential settings carry over unchanged.
        /// </summary>
        private string mConnString;
        /// <summary>
        /// 进度增加
        /// </summary>
        public EventHandler<EventArgs> eProgressAdd;
       
        /// <summary>
        /// 默认的进度100
        /// </summary>
        /// <param name="pConnString"></param>
        public SQLDBManager(string pConnString)
            : this(pConnString,100)
        {

        }
        /// <summary>
        /// Scale for progress increments: reportProgress treats each step as a value out of 100 and
        /// converts it into this scale.
        /// </summary>
        int mProgressAll = 100;
        /// <summary>
        /// 
        /// </summary>
        /// <param name="pConnString">数据库连接</param>
        /// <param name="pProgressCount">总进度的的数量</param>
        public SQLDBManager(string pConnString,int pProgressAll)
        {
            // Values below 10, including zero or negative ones, become 10; with that scale a step
            // of 20 is reported as 2.
            mProgressAll = Math.Max(10, pProgressAll);
            
            mConnString = pConnString;

        }
        
        /// <summary>
        /// 打开master数据库
        /// </summary>
        /// <returns>数据库连接</returns>
        protected string masterConnectionString
        {
            get
            {
                // Only the catalog is switched to master, so statements such as CREATE or DROP
                // DATABASE run outside the database they act on.
                SqlConnectionStringBuilder vSb = new SqlConnectionStringBuilder(mConnString);
                vSb.InitialCatalog = "master";
                return vSb.ConnectionString;
            }
        }

        /// <summary>
        /// Doubles each closing bracket so the name can sit inside [ ]: a]b becomes a]]b and is
        /// written as [a]]b]. Null is returned as null.
        /// </summary>
        private static string quoteName(string pName)
        {
            return pName == null ? pName : pName.Replace("]", "]]");
        }

        /// <summary>
        /// Doubles single quotes for use inside '...' or N'...' literals: O'Neil becomes O''Neil.
        /// Null is returned as null, and concatenating it adds nothing.
        /// </summary>
        private static string quoteLiteral(string pValue)
        {
            return pValue == null ? pValue : pValue.Replace("'", "''");
        }
        
        /// <summary>
        /// 取可以存储的路径
        /// </summary>
        /// <returns>数据库安装目录</returns>
        public string getDefaultDBPath()
        {
            // Reads master's physical file name from sysdatabases and returns its folder with the
            // trailing backslash: C:\Data\master.mdf gives C:\Data\. It returns an empty string
            // when no row is found.
            SqlConnectionStringBuilder vSb = new SqlConnectionStringBuilder(mConnString);
            vSb.InitialCatalog = "master";
            using (SqlAgent vAgent = new SqlAgent(vSb.ConnectionString))
            {


                vAgent.addCondition2("name", CompareType.Equal, "master", "");
                vAgent.addSelect("filename");
                if (vAgent.selectOne("sysdatabases"))
                {
                    string vBuff = vAgent["filename"].ToString();
                    // Without a backslash, LastIndexOf returns -1 and Substring(0, 0) yields an
                    // empty string, which createEmptyDB reports as an unreadable path.
                    int vPos = vBuff.LastIndexOf("\\");
                    string vBuffReport = vBuff.Substring(0, vPos + 1);
                    return vBuffReport;
                }
            }
            return "";

        }
        /// <summary>
        /// 创建数据库
        /// </summary>
        /// <param name="pDbName">要创建的数据库名称</param>
        /// <param name="pDBPath">创建的路径</param>
        /// <returns></returns>
        public ShareModuleV201.HandleResult<String> createEmptyDB(String pDbName, string pDBPath = null)
        {

            SqlConnectionStringBuilder vSb = new SqlConnectionStringBuilder(mConnString);
            vSb.InitialCatalog = "master";
            reportProgress(10);
            // The agent is released in the finally block, so the early failure returns below still
            // dispose it.
            var vAgent = new SqlAgent(vSb.ConnectionString);
            try
            {
                vAgent.addCondition2("name", CompareType.Equal, pDbName, "");
                vAgent.objectName = "sysdatabases";
                // Any sysdatabases row with this name stops the method with handleFail before any
                // DDL runs.
                if (vAgent.getCount() > 0)
                    return new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleFail, "The current database already exists");

                reportProgress(20);
                vAgent.clearCondition();
                // When no folder is passed, the database files go in the same folder as master's
                // data file.
                if (string.IsNullOrEmpty(pDBPath)) { 

                        pDBPath = getDefaultDBPath();
                    if (string.IsNullOrEmpty(pDBPath))
                        return new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleFail, "Unable to read from the database installation path");
                
                }
                reportProgress(20);
                // Conditions and parameters are cleared so that no filter state from the existence
                // check stays on the agent when the raw CREATE statement runs.
                vAgent.clearCondition();
                vAgent.clearParameter();
                // The data file is <path>\<name>.MDF and the log is <path>\<name>_Log.LDF. For
                // name Sales and path C:\Data this gives C:\Data\Sales.MDF and
                // C:\Data\Sales_Log.LDF, with logical names Sales and Sales_Log.
                String vSql = "CREATE DATABASE [" + quoteName(pDbName) + "] ON PRIMARY (NAME = N'" + quoteLiteral(pDbName) + "',";
                vSql += " FILENAME = N'" + quoteLiteral(pDBPath + "\\" + pDbName) + ".MDF') ";
                vSql += " LOG ON (NAME = N'" + quoteLiteral(pDbName) + "_Log', ";
                vSql += " FILENAME = N'" + quoteLiteral(pDBPath + "\\" + pDbName) + "_Log.LDF')";
                // Unlike the failure checks above, an exception from the CREATE statement is not
                // caught here and reaches the caller.
                vAgent.executeNonQuery(vSql);
                reportProgress(1);
                return new ShareModuleV201.HandleResult<String>(ShareModuleV201.EMHandleResult.handleOK);
            }
            finally
            {
                vAgent.Dispose();
            }
        }
        /// <summary>
        /// Attaches existing files as a new database. With pRebuildLog, logFile is ignored and FOR
        /// ATTACH_REBUILD_LOG lets the server build a new log; otherwise both files are named and
        /// FOR ATTACH is used. A null dbName throws inside the try, and like any server error it is
        /// returned as handleFail with the exception message.
        /// </summary>
        public ShareModuleV201.HandleResult<String> attachDatabase(String dbName, String dbFile, String logFile, bool pRebuildLog = false)
        {
            SqlConnectionStringBuilder vSb = new SqlConnectionStringBuilder(mConnString);
            vSb.InitialCatalog = "master";
            reportProgress(1);
            using (SqlAgent pAgent = new SqlAgent(vSb.ConnectionString))
            {
                try
                {
                    StringBuilder vBuilder = new StringBuilder();
                    vBuilder.Append("CREATE DATABASE [").Append(quoteName(dbName.Trim())).AppendLine("] ON PRIMARY ");
                    vBuilder.Append("(FILENAME = '").Append(quoteLiteral(dbFile)).AppendLine("') ");
                    if (pRebuildLog)
                    {
                        vBuilder.AppendLine(" FOR ATTACH_REBUILD_LOG; ");
                    }
                    else
                    {
                        vBuilder.Append(" LOG ON (FILENAME = '").Append(quoteLiteral(logFile)).AppendLine("') ");
                        vBuilder.AppendLine(" FOR ATTACH; ");
                    }
                    reportProgress(1);
                    pAgent.executeNonQuery(vBuilder.ToString());
                    reportProgress(1);
                    return new ShareModuleV201.HandleResult<String>(ShareModuleV201.EMHandleResult.handleOK);
                }
                catch (Exception E)
                {
                    return new ShareModuleV201.HandleResult<String>(ShareModuleV201.EMHandleResult.handleFail, E.Message);
                }
            }
        }
        public ShareModuleV201.HandleResult<String> detachDatabase(string pDatabaseName)
        {
            SqlConnectionStringBuilder vSb = new SqlConnectionStringBuilder(mConnString);
            vSb.InitialCatalog = "master";
            reportProgress(10);
            using (SqlAgent pSqlAgent = new SqlAgent(vSb.ConnectionString))
            {
                try
                {
                    // The second argument to sp_detach_db is skipchecks; 'true' skips updating
                    // statistics before the detach. Detaching fails while other sessions use the
                    // database, and killDBProcess can end them first.
                    string vSql = string.Format(@"EXEC sp_detach_db '{0}','true'", quoteLiteral(pDatabaseName));
                    pSqlAgent.executeNonQuery(vSql);
                    // Step 100 reports the full scale, mProgressAll, as a single increment.
                    reportProgress(100);
                    return new ShareModuleV201.HandleResult<String>(ShareModuleV201.EMHandleResult.handleOK);
                }
                catch (Exception E)
                {
                    return new ShareModuleV201.HandleResult<String>(ShareModuleV201.EMHandleResult.handleFail, E.Message);
                }
            }
        }
        private void reportProgress(int pChanged = 1)
        {
            // The step is scaled as pChanged * mProgressAll / 100 and rounded by Convert.ToInt32,
            // which rounds halves to even. With scale 100, step 20 sends 20. With scale 10, step 1
            // gives 0.1 and sends 0, and step 15 gives 1.5 and sends 2.
            int vRes = Convert.ToInt32( pChanged * mProgressAll / 100.0);
            if (eProgressAdd != null)
                eProgressAdd(this, new ProgressChangedEventArgs(vRes));

        }
        /// <summary>
        /// 获得自己的ID
        /// </summary>
        /// <returns></returns>
        public int getMySPID()
        {
            // Returns the @@SPID of a short-lived master connection opened here. It is the id of
            // that connection, not of any SqlAgent connection used elsewhere.
            using (SqlConnection pConn = new SqlConnection(masterConnectionString))
            {
                try
                {
                    pConn.Open();
                    pConn.ChangeDatabase("master");
                    SqlCommand vCommand = new SqlCommand();
                    vCommand.CommandText = "SELECT @@SPID";
                    vCommand.Connection = pConn;
                    object re = vCommand.ExecuteScalar();
                    return Convert.ToInt32(re);

                }
                finally
                {
                    if (pConn.State == ConnectionState.Open)
                        pConn.Close();
                }

            }
            

        }
        

        /// <summary>
        /// 取数据库中的进程
        /// </summary>
        /// <param name="dbName">数据库名称</param>
        /// <returns>进程数量</returns>
        public int getDBProcess(string dbName)
        {
            using (SqlConnection pConn = new SqlConnection(masterConnectionString))
            {
                try
                {
                    pConn.Open();
                    pConn.ChangeDatabase("master");
                    SqlCommand vCommand = new SqlCommand();
                    vCommand.Connection = pConn;
                    // Counts sysprocesses rows joined to sysdatabases on dbid for the named
                    // database, which covers sessions from every login. A null name is sent as an
                    // empty string.
                    vCommand.CommandText = @"SELECT Count(spid) FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    vCommand.Parameters.AddWithValue("@dbName", (object)dbName ?? string.Empty);
                    object re =  vCommand.ExecuteScalar();
                    int vResI=Convert.ToInt32(re);
                    return     vResI;
                   
                }
                finally
                {
                    if (pConn.State == ConnectionState.Open)
                        pConn.Close();
                }
            }
            
        }
        /// <summary>
        /// 释放数据库的其他连接
        /// </summary>
        /// <param name="dbName"></param>
        public void killDBProcess(String dbName)
        {

            // Reads this connection's own SPID, collects every spid attached to the named
            // database, then sends KILL for each spid except its own. It uses one connection
            // throughout, and that connection is in master.
            using (SqlConnection pConn = new SqlConnection(masterConnectionString))
            {
                try
                {
                    pConn.Open();
                    pConn.ChangeDatabase("master");
                    SqlCommand vCommand = new SqlCommand();
                    vCommand.CommandText = "SELECT @@SPID";
                    vCommand.Connection = pConn;
                    object re = vCommand.ExecuteScalar();
                    // sysprocesses.spid is a smallint column, so both values are read as Int16 to
                    // match GetInt16 below.
                    short vCurrentProcessCount = Convert.ToInt16(re);
                    vCommand.CommandText = @"SELECT spid FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    vCommand.Parameters.AddWithValue("@dbName", (object)dbName ?? string.Empty);
                    SqlDataReader mDataReader = vCommand.ExecuteReader();
                    List<Int16> mreValue = new List<short>();
                    while (mDataReader.Read())
                    {
                        mreValue.Add(mDataReader.GetInt16(0));
                        
                    }
                    // The reader must be closed before vCommand runs again on the same connection,
                    // because a SqlConnection without MARS allows only one open reader at a time.
                    mDataReader.Close();
                    // Nothing is killed when no session is found.
                    if (mreValue.Count < 1) return;
                    for (int i = 0; i < mreValue.Count; i++)
                    {
                        if (mreValue[i] != vCurrentProcessCount)
                        {
                            // KILL takes a literal session id rather than a parameter. The value
                            // is a number read from the server, formatted as text.
                            vCommand.CommandText = string.Format("KILL {0}", mreValue[i]);
                            vCommand.ExecuteNonQuery();
                        }
                    }
                }
                finally
                {
                    if (pConn.State == ConnectionState.Open)
                        pConn.Close();
                }
            }



        }
        /// <summary>
        /// 创建数据库
        /// </summary>
        /// <param name="dbName">数据库名称</param>
        /// <param name="strSql">创建数据库的语句</param>
        /// <returns>true</returns>
        public ShareModuleV201.HandleResult<String> createDB(String dbName, string strSql)
        {
            reportProgress(1);
            try
            {
                ShareModuleV201.HandleResult<String> re = createEmptyDB(dbName);
                if (re.mResult == ShareModuleV201.EMHandleResult.handleOK)
                {
                    if (string.IsNullOrEmpty(strSql))
                    {
                        return re;
                    }
                    try
                    {
                        executeSql(dbName, strSql);
                        return new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleOK);
                    }
                    catch (Exception E)
                    {
                        // removeDB's result is not checked; the script's error message is what the
                        // caller receives.
                        removeDB(dbName);
                        return new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleFail,E.Message);
                        
                    }


                }
                return re;
            }
            finally
            {
                reportProgress(1);
            }
            
        }
        /// <summary>
        /// 删除数据库
        /// </summary>
        /// <param name="DbName">数据库名称</param>
        /// <returns></returns>
        private ShareModuleV201.HandleResult<String> removeDB(String DbName)
        {

            using (SqlAgent vSqlAgent = new SqlAgent(masterConnectionString))
            {
                try
                {
                    reportProgress(1);
                    vSqlAgent.addCondition2("name", CompareType.Equal, DbName, "");
                    vSqlAgent.objectName = "sysdatabases";
                    if (vSqlAgent.getCount() <= 0)
                    {
                        return new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleFail, "The current database is not exist");
                    }
                    vSqlAgent.clearCondition();
                    vSqlAgent.clearParameter();

                    string vBuilder = "DROP DATABASE [" + quoteName(DbName) + "]";
                    reportProgress(1);
                    vSqlAgent.addSqlString(vBuilder);
                    vSqlAgent.executeSqlString(true);
                    return new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleOK);
                }
                catch (Exception E)
                {
                    return new ShareModuleV201.HandleResult<string>(ShareModuleV201.EMHandleResult.handleFail, E.Message);
                }
                finally
                {


                    reportProgress(1);
                }
            }
        }
        /// <summary>
        /// 写入语句到指定的库中
        /// </summary>
        /// <param name="DbName">数据库名称</param>
        /// <param name="strSql">像数据库中写入的语句</param>
        /// <returns></returns>
        private void executeSql(String DbName, string strSql)
        {
            reportProgress(1);
            string vConnString = masterConnectionString;
            if (!string.IsNullOrEmpty(DbName))
            {
                SqlConnectionStringBuilder vSb = new SqlConnectionStringBuilder(mConnString);
                vSb.InitialCatalog = DbName;
                vConnString = vSb.ConnectionString;
            }
            using (SqlAgent vSqlAgent = new SqlAgent(vConnString))
            {
                try
                {
                    reportProgress(1);

                    vSqlAgent.addSqlString(strSql);
                    
                    vSqlAgent.executeSqlString(true);
                }
                finally
                {

                    reportProgress(1);
                }
            }

        }
        /// <summary>
        /// 取数据库列表
        /// </summary>
        /// <returns></returns>
        public System.Collections.ArrayList getDatabaseList()
        {
            reportProgress(1);
            using (SqlAgent vSqlAgent = new SqlAgent(masterConnectionString))
            {
                System.Collections.ArrayList vReValue = new System.Collections.ArrayList();

                try
                {
                    reportProgress(1);

                    vSqlAgent.addSelect("name");
                    // Ids up to 4 are left out, which excludes master, tempdb, model and msdb.
                    vSqlAgent.addConditionB2("dbid", CompareType.Big, 4, LogicType.none, "数据库ID");
                    SqlDataReader vReader = vSqlAgent.read("sysdatabases");
                    if (vReader.HasRows)
                    {
                        while (vReader.Read())
                        {
                            vReValue.Add(vReader.GetString(0));
                        }

                    }
                    return vReValue;

                }
                finally
                {


                    reportProgress(1);
                }
            }

        }
        /// <summary>
        /// 更新数据库
        /// </summary>
        /// <param name="dbName">数据库名称</param>
        /// <param name="strSql">执行的语句</param>
        /// <returns>有返回则正确</returns>
        public void updateDatabase(String dbName, string strSql)
        {
            executeSql(dbName, strSql);

        }

        #region 备份数据库

        /// <summary>
        /// 备份数据库
        /// </summary>
        /// <param name="pDbName">要备份的数据库</param>
        /// <param name="pBackupFile">备份文件的路径</param>
        
        /// <returns>是否成功执行</returns>
        public SuccessFailResult backUpDatabase(string pDbName, string pBackupFile,int pCommandTimeout = 600)
        {
            SqlConnectionStringBuilder vSb = new SqlConnectionStringBuilder(mConnString);
            vSb.InitialCatalog = "master";
            reportProgress(10);
            using (SqlAgent pSqlAgent = new SqlAgent(vSb.ConnectionString))
            {
                try
                {

                    if (pBackupFile == null || pBackupFile.Length == 0)
                    {
                        return SuccessFailResult.createFailResult("Please set the backup directory");
                    }

                    
                    reportProgress(20);
                    //生成备份文件名
                    string vBackupFileName = DateTime.Now.ToString() + DateTime.Now.Millisecond.ToString();
                    vBackupFileName = Regex.Replace(vBackupFileName, ":", "");
                    vBackupFileName = Regex.Replace(vBackupFileName, "-", "");
                    vBackupFileName = Regex.Replace(vBackupFileName, " ", "");

                    //开始备份
                    string vSqlStr = "BACKUP DATABASE " + "[" + quoteName(pDbName) + "]";
                    vSqlStr += " TO DISK= '" + quoteLiteral(pBackupFile) + "'";
                    vSqlStr += " WITH FORMAT;";
               
                    // The timeout is set on the agent before the statement so that it applies to
                    // the backup command, which can run long; the default is 600.
                    pSqlAgent.mCommandTimeout = pCommandTimeout;
                    pSqlAgent.executeNonQuery(vSqlStr);

                    return SuccessFailResult.mSuccessResult;
                }
                catch (Exception vE)
                {
                    return SuccessFailResult.createFailResult(vE.Message);
                }
                finally
                {
                    reportProgress(100);
                }
            }
        }

        
        #endregion

        
    }
    /// <summary>
    /// Carries one progress increment, already scaled by reportProgress. It is declared here and is
    /// separate from System.ComponentModel's type with the same name.
    /// </summary>
    public class ProgressChangedEventArgs : EventArgs
    {
        public int mProgressChanged;
        public ProgressChangedEventArgs(int pProgress  )
        {
            mProgressChanged = pProgress;
        }
    }
    

}
