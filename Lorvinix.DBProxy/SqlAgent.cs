/*
 * Implements the SQL Server side of the generic TAgent agent. It builds SQL text, runs it through
 * SqlCommand objects on the connection that mConnectionManager holds, and returns scalars,
 * readers, DataSets, DataTables or batch results. The execute methods share one pattern:
 * connectionBegin, a command on connection, usually a timeout from mCommandTimeout when positive,
 * bindTransaction, and connectionEnd(false) in finally. The aggregate helpers build their query
 * text with a fresh SqlAgent that borrows this agent's conditions, then run it on this agent's own
 * connection. Most failures are rethrown as DBProxyException carrying the SQL text, while
 * executeSqlString returns a fail result instead of throwing.
 */
using System;
using System.Data;
using System.Data.Common;
using System.Data.SqlClient;
using System.Text;
using Lorvinix.ShareModule;
namespace Lorvinix.DBProxy
{
	/// <summary>
	/// 微软Sql Server专用数据库代理。
	/// 
	/// 用途：
	/// 帮助程序员快速执行数据库的增删改查。直接返回可用的结果。
	/// 
	/// 
	/// 说明：
	/// 
	/// 当前版本支持分页，但不支持where语句的条件再加括号。
	/// 存在于表中但未在下列常量声明的字段，不支持上述功能。
	/// 只支持单主键表
	/// 一个表的主键名称可以不同
	/// 
	/// 注意：
	/// 日期格式化后一定要有''，否则会提示精度出错
	/// 至少使用1.0.4 ,之前版本对adob数据库的表名和字段名大小写敏感
	/// 
	/// 微软推荐的参考资料：
	/// http://msdn.microsoft.com/zh-cn/library/windows/desktop/ms722784(v=VS.85).aspx
	/// 
	/// 历史记录：
	/// 
	/// 2007年5月15日 今天依靠的就是使用sql server专用对象解决的很多问题
	/// 
	/// 2007年6月4日 修改关于Sql Server date和time的存储问题
	/// 
	/// 2007年6月26日 增加了增加时的返回结果
	/// </summary>
	public class SqlAgent:TAgent<SqlCommand,SqlConnection,SqlDataAdapter,SqlTransaction,SqlDataReader>
	{
		#region 构造函数
		/// <summary>
		///通用型代理构造
		/// </summary>
		public SqlAgent():base(SupportDb.sqlServer)
		{ }

		/// <summary>
		/// 兼容0.9系列，并支持从外部传入连接
		/// </summary>
		/// <param name="connection">数据库连接</param>
		public SqlAgent(SqlConnection connection):this()
		{
			// Runs after this(), so the base set-up for SupportDb.sqlServer is finished before the
			// caller's connection is attached.
			createConnectionManager(SupportDb.sqlServer, connection);
		}
        /// <summary>
        /// 兼容0.5系统，从外部传入连接字符串
        /// </summary>
        /// <param name="pConnectionString">数据库连接字符串</param>
        public SqlAgent(string pConnectionString):this()
        {
            // Runs after this(), so the base set-up is finished before the connection string is
            // given to the connection manager.
            createConnectionManager(SupportDb.sqlServer, pConnectionString);
        }
		#endregion

		/// <summary>
		/// 释构函数，显示释放本对象在内存中占用的資源
		/// </summary>
		/// <param name="reader"></param>
		/// <remarks>
		/// reader参数是为避免存在使用该对象执行代理先于其他对象，造成的连接冲突
		/// </remarks>
		public override void Dispose(IDataReader reader)
		{
			// The reader is closed before the agent is disposed, so it is not left open on a
			// connection the agent no longer manages.
			closeReader(reader);
			Dispose();
		}

        /// <summary>
        /// 模糊查询使用的通配符
        /// </summary>
        public string LikeChr { get { return "%"; } }

		/// <summary>
		/// 格式化符合数据库要求的日期字符串
		/// </summary>
		/// <param name="pDateTime">要格式化的时间点</param>
		/// <returns>格式化后的日期字符串</returns>
		/// <remarks>sql server强制要求日期用单引号</remarks>
		protected override string getDateTimeFormatForDB(DateTime pDateTime)
		{
			// The "s" format gives the sortable yyyy-MM-ddTHH:mm:ss form, and style 126 makes
			// CONVERT parse exactly that form. Fractional seconds are dropped, so two times within
			// the same second produce the same text.
			string strDateTime = " CONVERT(datetime,'" + pDateTime.ToString("s") + "',126)";
			return strDateTime;
		}

		/// <summary>
		/// DATEDIFF(day,0,x) counts whole days from day 0 to x and drops the time of day. A morning
		/// time and an evening time on the same day therefore give the same number, so conditions
		/// compare calendar days.
		/// </summary>
		protected override string getDateConditionFormatForDB(DateTime pDateTime)
		{
			return " DATEDIFF(day,0," + getDateTimeFormatForDB(pDateTime) + ")";
		}


		/// <summary>
		/// 得到数据库某个表某个字段的数值之和
		/// </summary>
		/// <param name="tableName">表名</param>
		/// <param name="fieldName">字段名</param>
		/// <returns>数据库某个字段的数值之和</returns>
		public double getFieldSum(string tableName,string fieldName)
		{
			double RV=0;
			object obj=getFieldSumB(tableName,fieldName);
			// A DBNull from SUM over no non-NULL values and a null from getFieldSumB's
			// rejected-name path both come back as 0 here.
			if(obj==null || Convert.IsDBNull(obj))
			{
				return(0);
			}
			try
			{
				// An unconvertible value raises InvalidCastException, which is rethrown as
				// DBProxyException after its message is left in info.
				RV=Convert.ToDouble(obj);
			}
			catch (System.InvalidCastException ex)
			{
				info=ex.Message;
				throw new DBProxyException(info,ex);
			}
			return(RV);
		}

		/// <summary>
		/// 得到数据库某个表中字段的数值之和
		/// </summary>
		/// <param name="tableName">表名</param>
		/// <param name="fieldName">字段名</param>
		/// <returns>数据库某个字段的数值之和</returns>
		public decimal getFieldSumC(string tableName, string fieldName)
		{
			decimal RV = default(decimal);
			object objValue = getFieldSumB(tableName, fieldName);
			// Uses the same null handling as getFieldSum, but Convert.ToDecimal keeps a decimal
			// column's exact digits, which a double may round.
			if (objValue == null || Convert.IsDBNull(objValue))
			{
				return decimal.Zero;
			}
			try
			{
				RV = Convert.ToDecimal(objValue);
				return RV;
			}
			catch (System.InvalidCastException ex)
			{
				info = ex.Message;
				throw new DBProxyException(info, ex);
			}
		}

		/// <summary>
		/// 得到数据库某个表某字段的所有行相加的结果
		/// </summary>
		/// <param name="tableName">表名</param>
		/// <param name="fieldName">字段名</param>
		/// <returns>字段和</returns>
		/// <remarks>这一步采取了关闭连接</remarks>
		public object getFieldSumB(string tableName,string fieldName)
		{
			//检查参数有效性
			if(str2Sql(tableName)!=tableName || str2Sql(fieldName)!=fieldName)
			{
				// If str2Sql alters either name, the method stops before touching the database,
				// leaves the reason in info and returns null.
				info="传入的参数含有有害字符，执行不能继续";
				return null;
			}

			// The throwaway agent only builds the SELECT text. It shares this agent's conditions
			// object but not its select list, so this agent's own select list stays as it was.
			SqlAgent sa=new SqlAgent();
			sa.addSelect("sum("+fieldName+") as sumValue");
			sa.conditions=conditions;
			sa.objectName=tableName;
			connectionBegin();
			// The text is built by sa but executed on this agent's connection, and bindTransaction
			// is applied to this agent's connection manager.
			SqlCommand SqlComm=new SqlCommand(sa.createSelect(),connection as SqlConnection);
            SqlComm.CommandType=System.Data.CommandType.Text;
            mConnectionManager.bindTransaction(SqlComm);
			try
			{
				object objValue = SqlComm.ExecuteScalar();
				// With no non-NULL values, SUM yields DBNull; that is turned into null so callers
				// only need to test for one empty value.
				if (Convert.IsDBNull(objValue))
				{
					return null;
				}
				else
				{
					return objValue;
				}

			}
            catch (System.Exception ex)
            {
                // Any failure becomes a DBProxyException carrying the SQL text; the finally block
                // still ends the connection.
                DBProxyException dpe = new DBProxyException("getFieldSumB执行出错", ex,SqlComm.CommandText);
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }
		}

		/// <summary>
		/// 得到数据库某个表数值字段的最大值
		/// </summary>
		/// <param name="tableName">表名</param>
		/// <param name="fieldName">字段名</param>
		/// <returns>某个数值字段的最大值</returns>
		public int getFieldMax(string tableName,string fieldName)
		{
			int RV=0;
			object maxobj=getFieldMaxB(tableName,fieldName);
			try
			{
				// Both DBNull (MAX over no rows) and null (rejected names) yield 0.
				if (Convert.IsDBNull(maxobj) || maxobj == null)
				{
					return 0;
				}
				RV = Convert.ToInt32(maxobj);
			}
			catch (System.InvalidCastException ex)
			{
				info=ex.Message;
				throw new DBProxyException(info,ex);
			}
			return(RV);
		}
		/// <summary>
		/// 得到数据库某个表数值字段的最大值
		/// </summary>
		/// <param name="tableName">表名</param>
		/// <param name="fieldName">字段名</param>
		/// <returns>某个数值字段的最大值</returns>
		/// <remarks>该步骤采取了关闭连接</remarks>
		public object getFieldMaxB(string tableName,string fieldName)
		{
			//检查参数有效性
			if(str2Sql(tableName)!=tableName || str2Sql(fieldName)!=fieldName)
			{
				info="传入的参数含有有害字符，执行不能继续";
				return null;
			}

			SqlAgent sa=new SqlAgent();
			sa.addSelect("max("+fieldName+") as maxValue");
			sa.conditions=conditions;
			sa.objectName=tableName;
			connectionBegin();
			SqlCommand SqlComm=new SqlCommand(sa.createSelect(),connection as SqlConnection);
            SqlComm.CommandType=System.Data.CommandType.Text;
            mConnectionManager.bindTransaction(SqlComm);
			// Unlike getFieldSumB, this method returns DBNull from an empty match as it is, so
			// callers of getFieldMaxB must check for both null and DBNull.
			object maxval;
			try
			{
				maxval=SqlComm.ExecuteScalar();
			}
			catch(System.Exception ex)
			{
                DBProxyException dpe = new DBProxyException("getFieldMaxB执行出错", ex,SqlComm.CommandText);
                throw dpe;
            }
            finally
            {
                //关闭连接
                connectionEnd(false);
            }


			return(maxval);
		}
		///<summary>
		///通过流水号前一部分测出该类流水的最大值
		///</summary>
		///<param name="tableName">数据库表名</param>
		///<param name="fieldName">待处理的字段名</param>
		///<param name="prefix">流水号前缀</param>
		///<returns >object 即返回一个字符串，也返回一个数值</returns>
		/// <remarks>该步骤采取了关闭连接</remarks>
		public object getMaxSN(string tableName,string fieldName,string prefix)
		{
			//检查参数有效性
			if(str2Sql(tableName)!=tableName || str2Sql(fieldName)!=fieldName)
			{
				info="传入的参数含有无效字符，执行不能继续";
				return null;
			}

			SqlAgent sa=new SqlAgent();
			sa.addSelect("max("+fieldName+") as maxValue");
			// The LIKE pattern is prefix + "%", so prefix "AB" becomes "AB%" and matches values
			// that start with AB. This agent's conditions are not copied, so only the prefix
			// filters the rows. MAX on a text column compares as text, so "AB9" ranks above
			// "AB10".
			sa.addConditionB(fieldName,prefix+"%",CompareType.Like,LogicType.none,"前缀一致");
			sa.objectName=tableName;
			connectionBegin();
			SqlCommand SqlComm=new SqlCommand(sa.createSelect(),connection as SqlConnection);
            SqlComm.CommandType=System.Data.CommandType.Text;
            mConnectionManager.bindTransaction(SqlComm);
			object maxval;
			try
			{
				maxval=SqlComm.ExecuteScalar();
			}
			catch(System.Exception ex)
			{
                DBProxyException dpe = new DBProxyException("getMaxSN执行出错", ex,SqlComm.CommandText);
                throw dpe;
			}
            finally
            {
                connectionEnd(false);
            }

			return(maxval);
		}
		

		/// <summary>
		/// 得到符合当前条件的记录数
		/// </summary>
		/// <returns></returns>
		public override int getCount()
		{
			int RV = 0;
			
			// The counting query copies the conditions, grouping, extra where text and table name,
			// so it counts rows under this agent's current filters.
			SqlAgent sa = new SqlAgent();
			sa.addSelect("count(*) as countNum");
			sa.conditions = conditions;
			sa.groupList = groupList;
			sa.whereAppend = whereAppend;
			sa.objectName = objectName;

			string strSql = sa.createSelect();
			// With GROUP BY, count(*) returns one row per group, so the grouped query is wrapped
			// as derived table t1 and the groups themselves are counted. For example, 10 rows in 3
			// groups gives 3.
			if (sa.groupList != null && sa.groupList.Count > 0)
			{
				string strSqlFormat = "select count(*) as count1 from ({0}) as t1";
				strSql = string.Format(strSqlFormat, strSql);
			}
			connectionBegin();
			SqlCommand mySqlComm = new SqlCommand(strSql, connection as SqlConnection);
			mySqlComm.CommandType = CommandType.Text;
			mConnectionManager.bindTransaction(mySqlComm);
			try
			{
				// Convert.ToInt32 turns a null scalar into 0.
				RV = Convert.ToInt32(mySqlComm.ExecuteScalar());
			}
			catch (System.Exception ex)
			{
                DBProxyException dpe = new DBProxyException("getCount执行出错:" + ex.Message, ex, strSql);
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }


			return RV;
		}

		/// <summary>
		/// 读取pageSize行当前页行。包括0行
		/// </summary>
		/// <returns></returns>
		public SqlDataReader readPage(string tableName)
		{
			// The table name is stored in objectName before the base readPage runs, so it stays
			// set on the agent for later calls. The cast gives null if the base returns a reader
			// of another type.
			objectName = tableName;
			return readPage() as SqlDataReader;
		}

		/// <summary>
		/// 执行出reader对象外，其他数据对象行为
		/// 注意：返回reader对象前，连接打开
		/// 外面的程序关闭该对象后，该程序第二次被调用，连接还会被关闭。请转到SqlReader查阅关于专用Reader的说明文档
		/// </summary>
		/// <param name="strReader">提取数据的Sql语句</param>
		/// <returns>按Sql语句提取的数据</returns>
		/// <remarks>
		/// 该函数突破了连接控制器的细节，而且由于返回对象式Reader，函数内的连接无法关闭，由外部代码与调用者协同关闭连接。
		/// 所以该函数是不推荐的
		/// CommandBehavior.CloseConnection 此枚举 使得reader关闭时确保关闭相关联的连接。
		/// </remarks>
		public override IDataReader executeReader(string strReader)
		{
			// CloseConnection is passed by ref, and connectionBegin may change it, so the value
			// checked after ExecuteReader is the one connectionBegin left.
			CommandBehavior cmdBhv = CommandBehavior.CloseConnection;
			connectionBegin(ref cmdBhv);
			//Reader的够函数外的释放由调用者承担责任，需要与runReader（）函数一一对应
			SqlCommand SqlComm=new SqlCommand(strReader,connection as SqlConnection);
			if (mCommandTimeout > 0)
			{
				SqlComm.CommandTimeout = mCommandTimeout;
			}
			SqlComm.CommandType=CommandType.Text;
            mConnectionManager.bindTransaction(SqlComm);
			try
			{
				SqlDataReader SqlDr = SqlComm.ExecuteReader(cmdBhv);
				if (cmdBhv == CommandBehavior.CloseConnection)
				{
					// The flag is set before the finally block runs connectionEnd(false), so it is
					// already in place when connectionEnd is reached.
					mCloseConnectionByReader = true;
				}
				return SqlDr;
			}
            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("ExecuteReader执行出错:" + ex.Message, ex, strReader);
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }
		}

		/// <summary>
		/// 读取pageSize行当前页行
		/// </summary>
		/// <returns></returns>
		public SqlDataReader read(string tableName)
		{
			// Stores the table name on the agent before the base read runs; it stays set
			// afterwards.
			objectName = tableName;
			return read() as SqlDataReader;
		}

		/// <summary>
		/// 读取第一行中指定字段的值
		/// </summary>
		/// <returns></returns>
		public override object readValue(string pFieldName) 
		{
			SqlDataReader rV = null;
			try
			{
				// Only the first row is read. GetOrdinal finds the field by name and throws
				// IndexOutOfRangeException when no column has that name.
				rV = read() as SqlDataReader;
				if (rV != null && rV.HasRows)
				{
					rV.Read();
					object obV = rV.GetValue(rV.GetOrdinal(pFieldName));
					return obV;
				}
				else
				{
					return null;
				}
			}
			finally
			{
				// The reader is closed on every path, including after an exception; rV may still
				// be null here.
				closeReader(rV);
			}
		}

		/// <summary>
		/// SQL执行语句的命令。
		/// 调用该方法之前，必须先组织好来源生成的sql执行语句。
		/// 如果普通的语句组织，调用executeSql()即可。
		/// executeSqlString依赖executeSql，支持事务。
		/// </summary>
		/// <returns>执行是否成功</returns>
		public override DBProxyFunctionResult<int> executeSqlString(bool pClearSqlString = false,bool disableTran=false)
		{
			// The upgradeable read lock keeps other upgradeable and write holders away from
			// mySqlList for the whole batch, while still letting this thread take the write lock
			// for Clear below.
			mSqlListRWLock.EnterUpgradeableReadLock();
			try
			{
				if (mySqlList.Count == 0)
				{
					// An empty list returns a do-nothing result before any connection is opened.
					return DBProxyFunctionResult<int>.createDoNothingResult("执行语句不能为空");
				}

				connectionBegin();
				SqlCommand SqlComm = new SqlCommand();
				if (mCommandTimeout > 0)
				{
					SqlComm.CommandTimeout = mCommandTimeout;
				}
				SqlComm.Connection = connection as SqlConnection;
				// With disableTran, the command is not bound to the agent's transaction, and a
				// SqlException below skips the rollback.
				if(!disableTran)
                    mConnectionManager.bindTransaction(SqlComm);
				SqlComm.CommandType = CommandType.Text;
				String strReturn = String.Empty;
				string currentSql = string.Empty;
				try
				{
					// Each statement runs in turn on the one command. Only statements whose result
					// is handleOK add their count, and the counts are added to whatever
					// affectedRecord already holds.
					foreach (string strSql in mySqlList)
					{
						// currentSql records the statement being run, so a fail result can report
						// which statement failed.
						currentSql = strSql;
						HandleResult<int> executeResult = executeSqlStringInternel(currentSql, SqlComm);
						if (executeResult.mResult == EMHandleResult.handleOK)
						{
							affectedRecord += executeResult.mValue;
						}
					}
					if (pClearSqlString)
					{
						// The write lock is taken while the upgradeable lock is still held, which
						// ReaderWriterLockSlim allows; this is what lets Clear run inside the
						// batch.
						mSqlListRWLock.EnterWriteLock();
						try
						{
							mySqlList.Clear();
						}
						finally
						{
							mSqlListRWLock.ExitWriteLock();
						}
					}
                    // A transaction that the caller began (beginTransaction, DbArmorBase.beginTran) is
                    // committed by the caller: the batch leaves it open.
					return DBProxyFunctionResult<int>.createSuccessResult(affectedRecord);
				}
				catch (SqlException ex)
				{
                    if (!disableTran)
					    mConnectionManager.rollbackTransaction(false);
					
					string m = "SQL execute fail:";
					// Error number 2627 gets the fixed text. Any other message is kept but cut to
					// 500 characters, so a 700-character message keeps only its first 500.
					switch (ex.Number)
					{
						case 2627:
							m += "Data already exists";
							break;
						default:
							if (ex.Message.Length > 500)
							{
								m += ex.Message.Substring(0, 500);
							}
							else
							{
								m += ex.Message;
							}
							break;
					}
					// The failure is returned rather than thrown. Statements that ran before it
					// have already been added to affectedRecord.
					return DBProxyFunctionResult<int>.createFailResult(m, ex, currentSql);
				}
				catch (System.Exception e)
				{
					// Exceptions other than SqlException also roll back before a fail result is
					// built.
					mConnectionManager.rollbackTransaction(false);
					string m = "SQL execute fail:";
					if (e.Message.Length > 500)
					{
						m += e.Message.Substring(0, 500);
					}
					else
					{
						m += e.Message;
					}

                    return DBProxyFunctionResult<int>.createFailResult(m, e, currentSql);

				}
				finally
				{
					// connectionEnd runs here, before the outer finally releases the lock.
					connectionEnd(false);
				}

			}
			finally
			{
				mSqlListRWLock.ExitUpgradeableReadLock();
			}
		}

		/// <summary>
		/// 供数据库维护使用的专用函数。
		/// 因为扫描用的多一点，所以直接采用sql方法
		/// </summary>
		/// <param name="strSql">无返回结果的执行语句</param>
		public override void executeNonQuery(String strSql)
		{
			// An empty string throws before any connection is opened.
			if (strSql.Length == 0)
			{
				throw new DBProxyException("执行语句不能为空.");
			}
			connectionBegin();
			SqlCommand SqlComm = new SqlCommand(strSql, connection as SqlConnection);
			if (mCommandTimeout > 0)
			{
				SqlComm.CommandTimeout = mCommandTimeout;
			}
            mConnectionManager.bindTransaction(SqlComm);
			try
			{
				// Uses the same internal helper as the batch, so this statement's count is added
				// to affectedRecord as well.
				HandleResult<int> executeNonQueryResult = executeSqlStringInternel(strSql, SqlComm);
				if (executeNonQueryResult.mResult == EMHandleResult.handleOK)
				{
					affectedRecord += executeNonQueryResult.mValue;
					info = "执行成功,影响语句为" + affectedRecord.ToString() + "条";
					if (myReturnIdentity)
					{
						// GetIdentity runs before connectionEnd in the finally block, while this
						// call's connection is still in use, and stores the value in
						// myIdentityResult.
						GetIdentity();
					}
				}
			}
            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("executeNonQuery执行出错:" + ex.Message, ex, strSql);
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }
		}

		/// <summary>
		/// Returns ExecuteScalar's value without conversion: null when there are no rows, DBNull
		/// when the first column is NULL.
		/// </summary>
		protected override object executeSclar(string pSql)
		{
			if (pSql.Length == 0)
			{
				throw new DBProxyException("执行语句不能为空.");
			}
			connectionBegin();
			SqlCommand SqlComm = new SqlCommand(pSql, connection as SqlConnection);
			if (mCommandTimeout > 0)
			{
				SqlComm.CommandTimeout = mCommandTimeout;
			}
            mConnectionManager.bindTransaction(SqlComm);
            try
            {
                return SqlComm.ExecuteScalar();
            }
            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("executeSclar执行出错:" + ex.Message, ex, pSql);
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }
		}

		/// <summary>
		/// 微软SQL数据集使用SqlDataAdapter
		/// </summary>
		/// <param name="strSelectSql">数据查询语句</param>
		/// <returns>查询返回的数据集</returns>
		protected override DataSet executeSelectDS(String strSelectSql)
		{

			// Fills the agent's own dataSet under a table named objectName, so repeated calls add
			// rows to that same table. affectedRecord is set to this fill's row count, not added
			// to.
			connectionBegin();
			SqlCommand SqlComm=new SqlCommand(strSelectSql,connection as SqlConnection);
			if (mCommandTimeout > 0)
			{
				SqlComm.CommandTimeout = mCommandTimeout;
			}
            mConnectionManager.bindTransaction(SqlComm);
            try
            {
                SqlDataAdapter td = new SqlDataAdapter(SqlComm);
                affectedRecord = td.Fill(dataSet, objectName);
                return dataSet;
            }
            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("executeSelectDS执行出错", ex, strSelectSql);
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }


		}

		/// <summary>
		/// Unlike executeSelectDS, this fills the caller's DataSet and disposes the adapter and
		/// command in finally.
		/// </summary>
		protected override void executeSelectToDS(DataSet ds1,string sql)
		{

			connectionBegin();
			SqlCommand SqlComm=new SqlCommand(sql,connection as SqlConnection);
			if (mCommandTimeout > 0)
			{
				SqlComm.CommandTimeout = mCommandTimeout;
			}
            mConnectionManager.bindTransaction(SqlComm);
			SqlDataAdapter td=new SqlDataAdapter(SqlComm);
			try
			{
				affectedRecord=td.Fill(ds1,objectName);
			}
            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("executeSelectToDS执行出错", ex, sql);
                throw dpe;
            }
            finally
			{
                td.Dispose();
                SqlComm.Dispose();
                connectionEnd(false);
			}
		}

        /// <summary>
		/// 微软SQL数据表使用SqlDataAdapter
        /// 按查询语句生成一个以objectName命名的新数据表
        /// </summary>
        /// <param name="sql">执行语句</param>
        /// <returns>查询返回的数据表</returns>
        protected override DataTable executeSelect(String sql)
        {
            // Builds a new DataTable named objectName on each call, so earlier results are not
            // touched.
            connectionBegin();
            SqlCommand SqlComm = new SqlCommand(sql,connection as SqlConnection);
            mConnectionManager.bindTransaction(SqlComm);
            if (mCommandTimeout > 0)
            {
                SqlComm.CommandTimeout = mCommandTimeout;
            }
            SqlDataAdapter td = new SqlDataAdapter(SqlComm);
            DataTable pDataTable = new DataTable(objectName);
            try
            {
                affectedRecord = td.Fill(pDataTable);
                return pDataTable;
            }

            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("executeSelect执行出错", ex, sql);
                throw dpe;
            }
            finally
            {
                td.Dispose();
                SqlComm.Dispose();
                connectionEnd(false);
            }
        }

		/// <summary>
		/// 微软SQL数据表使用SqlDataAdapter
		/// 处理结果依赖run()的执行
		/// table1 如果参数输入的时候not null，必须是由SqlAdapter的相同类的语句产生
		/// 若果SqlAdapter的类型变化，必须如期一致改变，否则可能发生无法预期的碰撞
		/// table1 如果参数输入的时候 is null，那么采取默认行为。
		/// 如果table1 在方法内发生了变化，方法外应该通过原引用读取
		/// </summary>
		/// <param name="table1">数据表</param>
		/// <param name="sql">执行语句</param>
		/// <returns>运行结果</returns>
		protected override string executeSelectToTable(DataTable table1,string sql)
		{

			connectionBegin();
			SqlCommand SqlComm=new SqlCommand(sql,connection as SqlConnection);
			if (mCommandTimeout > 0)
			{
				SqlComm.CommandTimeout = mCommandTimeout;
			}
            mConnectionManager.bindTransaction(SqlComm);
			// A null table1 gets a new table that only this method sees, because the reference is
			// passed by value. A non-null table has its rows cleared, keeps its columns, and is
			// refilled.
			SqlDataAdapter td=new SqlDataAdapter(SqlComm);
			//为empty，形成一个新的引用
			if (table1 == null)
			{
				//采用默认方法，
				table1 = new DataTable(objectName);
			}
			else
			{
				//清理，以装入数据
				table1.Clear();
			}
			try
			{
				affectedRecord=td.Fill(table1);
			}
			catch(System.Exception ex)
			{
                DBProxyException dpe = new DBProxyException("executeSelectToTable执行出错", ex,sql);
                throw dpe;
            }
            finally
            {
                td.Dispose();
                SqlComm.Dispose();
                connectionEnd(false);
            }
			// Returns empty text on success; failures throw instead.
			return string.Empty;
		}

		/// <summary>
		/// 赋值myIdentityResult，注意该值的历史性
		/// </summary>
		private bool GetIdentity()
		{
			// @@IDENTITY gives the last identity value produced on the connection in any table, so
			// it has to run right after the insert, before another insert on that connection.
			connectionBegin();
			StringBuilder strIdenSelect=new StringBuilder();
			strIdenSelect.Append("select ").Append("@@IDENTITY");

			SqlCommand SqlComm=new SqlCommand(strIdenSelect.ToString(),connection as SqlConnection);
            SqlComm.CommandType=CommandType.Text;
            mConnectionManager.bindTransaction(SqlComm);
            try
            {

                myIdentityResult = SqlComm.ExecuteScalar();
                return true;
            }
            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("GetIdentity执行出错", ex, strIdenSelect.ToString());
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }
		}

		/// <summary>
		/// 执行存储过程
		/// </summary>
		/// <param name="spName">过程名称</param>
		/// <param name="param">参数</param>
		/// <returns></returns>
		public object executeSP(String spName, SqlParameter[] param)
		{
			connectionBegin();
			SqlCommand SqlComm=new SqlCommand(spName,connection as SqlConnection);
			if (mCommandTimeout > 0)
			{
				SqlComm.CommandTimeout = mCommandTimeout;
			}
            mConnectionManager.bindTransaction(SqlComm);
			SqlComm.CommandType=CommandType.StoredProcedure;
			// The result comes from the first parameter whose Direction is ReturnValue. For
			// example, passing input @a and return @rc makes the method return @rc's value.
			String returnVal="@RETURN_VALUE";
			int n=0;
			if ((param!=null) && (param.Length>0))
			{
				foreach(SqlParameter var in  param)
				{
					// Each SqlParameter is added as given; one that already belongs to another
					// command's collection makes Add throw ArgumentException.
					SqlComm.Parameters.Add(var);
					if (n==0 && var.Direction == ParameterDirection.ReturnValue )
					{
						returnVal=var.ParameterName;
						n=1;
					}
				}
			}
			if (n==0) 
			{
				// When the caller gives no ReturnValue parameter, a Variant parameter named
				// @RETURN_VALUE is added, so the procedure's return code can still be read.
				SqlComm.Parameters.Add(returnVal,SqlDbType.Variant).Direction=ParameterDirection.ReturnValue;
			}

            try
            {
                // Output and return values are written into the parameters once ExecuteNonQuery
                // completes, so they are read only after it.
                SqlComm.ExecuteNonQuery();
                return SqlComm.Parameters[returnVal].Value;
            }
            catch (System.Exception ex)
            {
                DBProxyException dpe = new DBProxyException("执行存储过程出错", ex, spName);
                throw dpe;
            }
            finally
            {
                connectionEnd(false);
            }


		}

        /// <summary>
        /// Replaces the connection manager only when the current one is not in a transaction and
        /// its connection is not open; otherwise it returns a fail result and keeps the old
        /// manager.
        /// </summary>
        public SuccessFailResult createConnectionManager(string pConnectionString)
        {
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mIsInTransaction)
                    return SuccessFailResult.createFailResult("正在执行的事务，不能变更");
                if (mConnectionManager.mConnectionIsOpen)
                    return SuccessFailResult.createFailResult("活动的数据库连接，不能变更");
            }
            mConnectionManager = new ConnectionManager(SupportDb.sqlServer, pConnectionString);
            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// Applies the same checks, then builds the manager around the given connection.
        /// </summary>
        public SuccessFailResult createConnectionManager(DbConnection pConnection)
        {
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mIsInTransaction)
                    return SuccessFailResult.createFailResult("正在执行的事务，不能变更");
                if (mConnectionManager.mConnectionIsOpen)
                    return SuccessFailResult.createFailResult("活动的数据库连接，不能变更");
            }
            mConnectionManager = new ConnectionManager(SupportDb.sqlServer, pConnection);
            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// Applies the same checks, then builds the manager around the given transaction.
        /// </summary>
        public SuccessFailResult createConnectionManager(DbTransaction pTransaction)
        {
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mIsInTransaction)
                    return SuccessFailResult.createFailResult("正在执行的事务，不能变更");
                if (mConnectionManager.mConnectionIsOpen)
                    return SuccessFailResult.createFailResult("活动的数据库连接，不能变更");
            }
            mConnectionManager = new ConnectionManager(SupportDb.sqlServer, pTransaction);
            return SuccessFailResult.mSuccessResult;
        }

        
    }
}
