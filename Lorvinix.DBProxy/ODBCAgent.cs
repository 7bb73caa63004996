/*
 * Binds the generic agent to the ODBC command, connection, adapter, transaction and reader types
 * and tags it as odbc.
 */
namespace Lorvinix.DBProxy
{
    public class ODBCAgent : TAgent<System.Data.Odbc.OdbcCommand, System.Data.Odbc.OdbcConnection, System.Data.Odbc.OdbcDataAdapter, System.Data.Odbc.OdbcTransaction, System.Data.Odbc.OdbcDataReader>
    {
        public ODBCAgent()
            : base(SupportDb.odbc)
        {

        }

        /// <summary>
        /// Runs the parameterless constructor first, then builds the connection manager from the
        /// given connection string.
        /// </summary>
        public ODBCAgent(string pConnectionString)
            : this()
        {
            createConnectionManager(SupportDb.odbc, pConnectionString);
        }

  
    }
}
