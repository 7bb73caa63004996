/*
 * Creates the DBAgent subclass that matches a SupportDb value and records that value on it.
 */
using System.Data.OleDb; 
using System.Data.SqlClient;
using System.Data.SqlTypes;
using Lorvinix.DBProxy;
using System.Data.Odbc;

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// 类工厂类，用于创建类。
	/// </summary>
	public class DBAgentFactory
	{


		private DBAgentFactory()
		{
		}

		/// <summary>
		/// 根据参数构造一个DBHelper对象。
		/// </summary>
		/// <param name="e1"></param>
		/// <returns></returns>
		public static DBAgent getDBAgent(SupportDb e1)
		{

			DBAgent vDB;
			switch(e1)
			{
				// oleDb and access both get an OleDbAgent and differ only in the recorded
				// currrentDBType.
				case SupportDb.oleDb:
				{
					vDB=new OleDbAgent();
					break;
				}
				case  SupportDb.access:
				{
					vDB=new OleDbAgent();
					break;
					
				}

				case  SupportDb.sqlServer:
				{
					vDB=new SqlAgent();
					break;
					
				}

				case SupportDb.odbc:
				{
					vDB=new ODBCAgent();
					break;
				}

				default:
				{
					// Any value outside the four listed ones throws DBProxyException.
					throw(new DBProxyException("请指定要生成的数据库代理类。"));
				}
			}

			if(vDB!=null)
			{
				// Records the requested kind, so an access agent can be told apart from an oleDb
				// one.
				vDB.currrentDBType=e1;
			}
				
			return vDB;
					
		}
	}
}
