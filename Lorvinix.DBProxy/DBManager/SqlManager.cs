/*
 * Queries and ends SQL Server sessions through the master database. A single shared instance is
 * created on the first read of getOne. Each method takes the connection string, opens its own
 * connection, switches it to master, runs its query and closes it, so no state is shared between
 * calls. getDBProcess and killDBProcess find sessions by joining sysprocesses to sysdatabases on
 * the database id and filtering by database name.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data.SqlClient;
using System.Data;

namespace Lorvinix.DBProxy.DBManager
{
    [Obsolete("功能逐步转移到SQLDBManager")]
    public class SqlManager
    {
        static SqlManager _one;
        public static SqlManager getOne
        {
            get 
            {
                // Created on first access and returned unchanged on every later read.
                if (_one == null) { _one = new SqlManager(); }
                return _one; 
            }
        }

        public int getMySPID(string pConnectionString)
        {
            using (SqlConnection lConn = new SqlConnection(pConnectionString))
            {
                try 
                {
                    lConn.Open();
                    // Switching to master moves this session's database id to master, so this
                    // session is not counted or listed for any other database name.
                    lConn.ChangeDatabase("master");

                    SqlCommand lCmd = new SqlCommand();

                    lCmd.CommandText = "SELECT @@SPID";
                    lCmd.Connection  = lConn;
                    object lObj       = lCmd.ExecuteScalar();

                    // @@SPID is the session id of this connection.
                    return Convert.ToInt32(lObj);
                }
                finally
                {
                    if (lConn.State == ConnectionState.Open) { lConn.Close(); }
                }
            }
        }

        public int getDBProcess(string pConnectionString,string dbName)
        {
            using (SqlConnection lConn = new SqlConnection(pConnectionString))
            {
                try
                {
                    lConn.Open();
                    lConn.ChangeDatabase("master");

                    SqlCommand lCmd = new SqlCommand();
                    lCmd.Connection = lConn;
                    // Counts the sessions whose current database is dbName; e.g. with two other
                    // sessions using it, the result is 2. A null name is sent as an empty string.
                    lCmd.CommandText = "SELECT Count(spid) FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    lCmd.Parameters.AddWithValue("@dbName", (object)dbName ?? string.Empty);
                    object lObj = lCmd.ExecuteScalar();

                    int count = Convert.ToInt32(lObj);

                    return count;
                }
                finally
                {
                    if (lConn.State == ConnectionState.Open) { lConn.Close(); }
                }
            }
        }

        /// <summary>
        /// 关闭使用连接中指定数据库的所有进程
        /// </summary>
        /// <param name="pConnectionString">连接字符串</param>
        /// <param name="dbName">需要关闭进程的数据库名</param>
        public void killDBProcess(string pConnectionString, string dbName)
        {
            using (SqlConnection lConn = new SqlConnection(pConnectionString))
            {
                try
                {
                    lConn.Open();
                    lConn.ChangeDatabase("master");

                    SqlCommand lCmd = new SqlCommand();

                    lCmd.CommandText = "SELECT @@SPID";
                    lCmd.Connection = lConn;
                    object spidObj = lCmd.ExecuteScalar();                                                  //获取自身SPID 

                    // Kept so that the loop below can skip this session.
                    short spid = Convert.ToInt16(spidObj);

                    lCmd.CommandText = "SELECT spid FROM sysprocesses ,sysdatabases WHERE sysprocesses.dbid=sysdatabases.dbid AND sysdatabases.Name=@dbName";
                    lCmd.Parameters.AddWithValue("@dbName", (object)dbName ?? string.Empty);
                    SqlDataReader reader = lCmd.ExecuteReader();                                            //查询有关进程
                    List<short> spids = new List<short>();
                    // Each row is one session id using the database, read as a 16-bit integer.
                    while (reader.Read())
                    {
                        spids.Add(reader.GetInt16(0));
                    }
                    // The reader must be closed before the same connection can run the KILL
                    // statements.
                    reader.Close();
                    lCmd.Parameters.Clear();

                    // Returns when no session uses the database; a lone session is killed too
                    // unless it is this connection's own.
                    if (spids.Count == 0) { return; }
                    for (int i = 0; i < spids.Count; i++)
                    {
                        if (spids[i] == spid) continue;
                        // The id is a number read from the server and formatted into the statement
                        // text.
                        lCmd.CommandText = string.Format("KILL {0}", spids[i]);
                        lCmd.ExecuteNonQuery();
                    }
                }
                finally
                {
                    if (lConn.State == ConnectionState.Open) { lConn.Close(); }
                }
            }
        }
    }
}
