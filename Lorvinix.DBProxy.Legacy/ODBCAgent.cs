	/*
	 * ODBC agent that binds the generic TAgent to the Odbc types. The string constructor also sets
	 * connectionString.
	 */
	using System.Data.Odbc;


namespace Lorvinix.DBProxy
{
	/// <summary>
	/// <para>使用ODBC访问数据库的数据库代理类。</para>
	/// <para>注意：该对数据库的支持并不是最完整的，只针对几种主要数据库支持。</para>
	/// </summary>
	public class ODBCAgent:TAgent<OdbcCommand,OdbcConnection,OdbcDataAdapter,OdbcTransaction,OdbcDataReader>
	{

		public ODBCAgent() : base(SupportDb.odbc)
		{
		}
		
		public ODBCAgent(string pConnectionString):this()
		{
			this.connectionString=pConnectionString;
		}
	}
}
