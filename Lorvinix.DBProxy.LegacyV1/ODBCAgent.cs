/*
 * Provides an agent for ODBC sources on the generic TAgent base, using the Odbc client types. Both
 * constructors pass ODBCJT to the base, and the string constructor then builds a connection
 * manager from the connection string.
 */
using System.Data.Odbc;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// ODBCAgent for other databases that can be converted by ODBC
    /// </summary>
    public class ODBCAgent : TAgent<OdbcCommand, OdbcConnection, OdbcDataAdapter, OdbcTransaction, OdbcDataReader, OdbcException>

    {
        public ODBCAgent() : base(Lorvinix.Contracts.DBProxy.V1.SupportDb.ODBCJT) { }
        
        public ODBCAgent(string pConnectionString) : this()
        {
            this.createConnectionManager(Lorvinix.Contracts.DBProxy.V1.SupportDb.ODBCJT, pConnectionString);
        }

        protected override OdbcCommand getCommand(string pSql, System.Data.Common.DbConnection pConnection)
        {
            return new OdbcCommand(pSql,this.connection as OdbcConnection);
        }
    }
}
