/*
 * Creates the database agent that matches a SupportDb value and records that value on it as
 * mDBType. It throws DBProxyException for any value without an agent.
 */
using System.Data.SqlClient;

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// DBAgent 的摘要说明。
	///支持多数据库写法
	/// </summary>
	public class DBAgentFactory
	{

		private DBAgentFactory()
		{

		}
        public static DBAgent getDBAgent(SupportDb e1)
        {
            DBAgent vRst=null;
            switch(e1)
            {
                 //SQL server
                case SupportDb.sqlServer:
                    vRst = new SqlAgent();
                    break;
                // OleDb and Access share OleDbAgent, while mDBType still keeps which one was asked
                // for.
                case SupportDb.oleDb:
                case SupportDb.access:
                    vRst = new OleDbAgent();
                  break; 
                case SupportDb.odbc:
                        vRst = new ODBCAgent();
                        break;
                default:
                    throw new Lorvinix.DBProxy.DBProxyException("请指定要生成的数据库代理类。");
             }

            if (vRst != null)
            {
                vRst.mDBType = e1;
            }
           return vRst;

        }
	}
}
