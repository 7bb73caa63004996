/*
 * Contract for SqlConnection access: a Connection property and its connection string, a setup
 * call, a result-wrapped call for an active connection, and a method that returns one.
 */
using Lorvinix.Contracts.Share;
using System.Data.SqlClient;



namespace DalnoLix.Contracts.Base {
  public interface IConnectionProvider {

    /// <summary>
    /// 配置Connection
    /// </summary>
    bool ConnectionSetup();
    SqlConnection Connection { get; }
    string ConnectionString { get; set; }

    /// <summary>
    /// 归还工作连接
    /// </summary>
    void CloseNewConnection(SqlConnection pConnection);
     

    ISuccessFailResult<SqlConnection> GetSafeAndActiveConnection();

  }
}
