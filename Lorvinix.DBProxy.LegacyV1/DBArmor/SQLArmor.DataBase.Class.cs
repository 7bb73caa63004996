/*
 * Binds the generic database function set to three concrete ADO.NET providers: SQL Server through
 * System.Data.SqlClient, OleDb through System.Data.OleDb, and MySQL through MySql.Data. Each
 * sealed class fills in the six provider type parameters of TDBArmorFunctionV1 (command,
 * connection, adapter, transaction, reader and exception) for the same entity type T.
 */
namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// MS SQLServer 功能集合
    /// </summary>
    public sealed class SqlDBArmorFunctionV1<T> : TDBArmorFunctionV1<T, System.Data.SqlClient.SqlCommand, System.Data.SqlClient.SqlConnection,
        System.Data.SqlClient.SqlDataAdapter, System.Data.SqlClient.SqlTransaction, System.Data.SqlClient.SqlDataReader, System.Data.SqlClient.SqlException> where T : EntityBase, new()
    {
        /// <summary>
        /// Internal, so instances are built only inside this assembly; the manager goes to the base
        /// constructor and is then stored in mMgr again.
        /// </summary>
        internal SqlDBArmorFunctionV1(DbArmorBaseV1<T> daBase) : base(daBase)
        {
            mMgr = daBase;
        }
    }
    /// <summary>
    /// OleDb 功能集合
    /// </summary>
    public sealed class OleDBArmorFunctionV1<T> : TDBArmorFunctionV1<T, System.Data.OleDb.OleDbCommand, System.Data.OleDb.OleDbConnection,
        System.Data.OleDb.OleDbDataAdapter, System.Data.OleDb.OleDbTransaction, System.Data.OleDb.OleDbDataReader, System.Data.OleDb.OleDbException> where T : EntityBase, new()
    {
        internal OleDBArmorFunctionV1(DbArmorBaseV1<T> daBase) : base(daBase)
        {
            mMgr = daBase;
        }
    }
    /// <summary>
    /// MySql数据库功能集合
    /// </summary>
    public sealed class MySqlDBArmorFunctionV1<T> : TDBArmorFunctionV1<T, MySql.Data.MySqlClient.MySqlCommand, MySql.Data.MySqlClient.MySqlConnection,
        MySql.Data.MySqlClient.MySqlDataAdapter, MySql.Data.MySqlClient.MySqlTransaction, MySql.Data.MySqlClient.MySqlDataReader, MySql.Data.MySqlClient.MySqlException>
        where T : EntityBase, new()
    {
        internal MySqlDBArmorFunctionV1(DbArmorBaseV1<T> daBase) : base(daBase)
        {
            mMgr = daBase;
        }
    }
}
