/*
 * Database-neutral CRUD steps built on a DbAccessBase manager, which the OleDb and Sql subclasses
 * extend with the reader-based queries. Each method loads conditions or parameters onto
 * mManager.mDBAgent through the manager's abstract hooks, runs one agent call, and reads
 * affectedRecord or a count to decide success. When it returns false it writes the reason into
 * mManager.info. The ...ByCondition methods add no filter of their own, so they act on whatever
 * conditions the caller placed on the agent beforehand.
 */
using System;
using System.Data ;
using System.Data.SqlClient;
using System.Data.OleDb ;
using System.Collections.Generic;

namespace Lorvinix.DBProxy.DBFacade
{
	/// <summary>
	/// //针对某一数据库类型对应的方法,不同的数据库类型实体类
	///</summary>
	public abstract class DBAccessFunction<T>
	{
		/// <summary>
		/// 数据库操作类对像
		/// </summary>
		protected DbAccessBase<T> mManager;
		/// <summary>
		/// 通过主键取得一条记录
		/// </summary>
		/// <param name="pKeys"></param>
		/// <returns></returns>
		public abstract T getOneByKey(object[] pKeys);
		/// <summary>
		/// 通过条件取得一条记录
		/// <br></br>
		/// 参见SetFindCondition来设置查找条件,可以是SQL语句
		/// </summary>        
		public abstract T getOneByCondition();
		/// <summary>
		/// 通过index取一条记录
		/// </summary>
		/// <param name="pKeys"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public abstract T getOneByIndex(object[] pConditions, int index);
		/// <summary>
		/// 通过条件取得一个List
		/// </summary>
		/// <returns></returns>
		public abstract List<T> getListByCondition();
		/// <summary>
		/// 取得所有记录
		/// </summary>
		/// <returns></returns>
		public abstract List<T> getList();
		/// <summary>
		/// 通过指定的index和对应的查询条件取得List
		/// </summary>
		/// <param name="pConditions">查询条件</param>
		/// <param name="i">下标</param>
		/// <returns>返回对应的列表集</returns>
		public abstract List<T> getListByIndex(object[] pConditions, int index);

		/// <summary>
		/// 通过分页取指定记录数
		/// </summary>
		/// <param name="pageSize">页面大小</param>
		/// <param name="pageNow">取得的页码,0开始</param>
		/// <returns></returns>
		public abstract List<T> getPageList();
		/// <summary>
		/// 通过条件取得一分页结果
		/// </summary>
		/// <param name="pageSize">页面大小</param>
		/// <param name="pageNow">当前页码</param>
		/// <returns>一个表格</returns>
		public abstract List<T> getPageListByCondition();
		/// <summary>
		/// 通过index取分页
		/// </summary>
		/// <param name="pConditions"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public abstract List<T> getPageListByIndex(object[] pConditions, int index);
		/// <summary>
		/// 通过key判断是否存在空间
		/// </summary>
		/// <param name="pKeys"></param>
		/// <returns></returns>
		public bool existByKey(object[] pKeys)
		{
			// The key values become a condition on the agent, and the count query filters on that
			// condition. For example, a count of 1 gives true and a count of 0 gives false.
			mManager.addKeyCondition(pKeys);
			return mManager.mDBAgent.getCount(mManager.mTableName) > 0;
		}
		/// <summary>
		/// 返回一共有多少条记录
		/// </summary>
		/// <returns></returns>
		public int getRecordCount()
		{
			// The method adds no condition, so the result covers the whole table only if no
			// conditions are pending on the agent.
			return mManager.mDBAgent.getCount(mManager.mTableName);
		}

		/// <summary>
		/// 得到记录集,记录大小为整个表大小
		/// </summary>
		/// <returns></returns>
		public System.Data.DataTable getTable()
		{
			// The selected table is also added to the agent's dataSet, so a table with the same
			// name already in that set would make Tables.Add throw.
			mManager.addSelect();
			DataTable tb = mManager.mDBAgent.select(mManager.mTableName);
			//增加到事务处理结果数据集
			mManager.mDBAgent.dataSet.Tables.Add(tb);
			return tb;
		}
		/// <summary>
		/// 得到一记录集,记录大小以条件取出来的数据大小为标准.
		/// </summary>
		/// <param name="pKeys">主键值</param>
		/// <returns></returns>
		public System.Data.DataTable getTableByKey(object[] pKeys)
		{
			mManager.addSelect();
			mManager.addKeyCondition(pKeys);
			// Unlike getTable and getTableByCondition, this method adds the result to dataSet only
			// when select returned a table.
			DataTable tb = mManager.mDBAgent.select(mManager.mTableName);
			//增加到事务处理结果数据集
			if (tb!=null)
			{
				mManager.mDBAgent.dataSet.Tables.Add(tb);
			}
			return tb;
		}
		/// <summary>
		/// 得到一记录集,记录大小以条件取出来的数据大小为标准.
		/// <br></br>
		/// 条件为当初设置的条件,如果SetCondition设置为空将为取整个表.
		/// </summary>
		/// <returns></returns>
		public System.Data.DataTable getTableByCondition()
		{
			mManager.addSelect();
			DataTable tb = mManager.mDBAgent.select(mManager.mTableName);
			//增加到事务处理结果数据集
			mManager.mDBAgent.dataSet.Tables.Add(tb);
			return tb;
		}

		/// <summary>
		/// 通过条件获取记录的条数
		/// </summary>
		/// <returns></returns>
		public int getCountByCondition()
		{
			// This is identical to getRecordCount. The filter comes entirely from conditions set
			// before the call.
			return mManager.mDBAgent.getCount(mManager.mTableName);
		}
		/// <summary>
		/// 插入一条记录
		/// </summary>
		/// <returns></returns>
		public bool insert(T data1)
		{
			// The disable flags stop single-entity writes here, while DbAccessBase.submit(List)
			// checks them on its own path.
			if (mManager.mDisableInsert) throw new DBProxyException("Insert is disable");
			mManager.addParameter(data1, true);
			mManager.mDBAgent.insert(mManager.mTableName, false);
			// Success is measured by the rows the agent reports. Zero rows gives false with a
			// generic message in info.
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "未知错误,没有添加任何记录.";
				return false;
			}
		}
		/// <summary>
		/// 先看是否存在这条记录,如果存在则不添加,如果不存在,则添加
		/// </summary>
		/// <returns></returns>
		public bool insertByKey(T data1)
		{
			if (mManager.mDisableInsert) throw new DBProxyException("Insert is disable");
			mManager.addKeyCondition(data1);
			// The existence check runs on the key condition first, so an existing key returns
			// false and no insert is attempted.
			if (mManager.mDBAgent.getCount(mManager.mTableName) > 0)
			{
				mManager.info = "当前已存在此信息,不能重复添加";
				return false;
			}
			// Parameters are added only after the count, so the insert statement is built from the
			// same agent that still holds the key condition.
			mManager.addParameter(data1, true);
			mManager.mDBAgent.insert(mManager.mTableName, false);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "未知错误,没有添加任何记录.";
				return false;
			}
		}
		/// <summary>
		/// 批量插入多条记录
		/// </summary>
		/// <returns></returns>
		public bool insertList(List<T> arr1)
		{
			if (mManager.mDisableInsert) throw new DBProxyException("Insert is disable");
			// A null or empty list returns false with a message and does not touch the agent.
			if (arr1==null||arr1.Count==0)
			{
				mManager.info = "没有记录可以添加.";
				return false;
			}
			foreach (T item1 in arr1)
			{
				// Each entity's insert is built from its own parameters and queued, and nothing
				// runs until executeSqlString is called.
				mManager.addParameter(item1, true);
				mManager.mDBAgent.addSqlString(mManager.mDBAgent.createInsert(mManager.mTableName));
				// The agent is cleared after each queued insert so the next entity's parameters
				// start from an empty set.
				mManager.mDBAgent.clearElement();
			}
			if (mManager.mDBAgent.sqlList.Count>0)
			{
				mManager.mDBAgent.executeSqlString();
				if(mManager.mDBAgent.affectedRecord>0)
				{
					// The count comes from the batch execution. For example, three queued inserts
					// that all succeed report 3 if the agent totals the batch.
					mManager.info = String.Format("成功添加{0}条记录.", mManager.mDBAgent.affectedRecord);
					return true;
				}
			}
			mManager.info = "没有添加记录.";
			return false;

		}

		/// <summary>
		/// 通过主键修改记录
		/// </summary>
		/// <returns></returns>
		public bool updateByKey(T data1)
		{
			if (mManager.mDisableUpdate) throw new DBProxyException("Update is disable");
			// The key condition selects the row and the parameters with pInsert false supply the
			// new values, so both must be on the agent before update runs.
			mManager.addKeyCondition(data1);
			mManager.addParameter(data1, false);
			mManager.mDBAgent.update(mManager.mTableName);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "当前不存在匹配记录,不能修改";
				return false;
			}
		}
		/// <summary>
		/// 通过当初定义的条件修改
		/// </summary>
		/// <returns></returns>
		public bool updateByCondition(T data1)
		{
			if (mManager.mDisableUpdate) throw new DBProxyException("Update is disable");
			// No condition is added, so the rows updated are those matched by conditions the
			// caller set earlier, or every row if none were set.
			mManager.addParameter(data1, false);
			mManager.mDBAgent.update(mManager.mTableName);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				
				return true;
			}
			else
			{
				mManager.info = "当前不存在匹配记录,修改不成功";
				return false;
			}
		}
		/// <summary>
		/// 通过ID删除一条记录
		/// </summary>
		/// <param name="id"></param>
		/// <returns></returns>
		public bool deleteByID(int id)
		{
			// The condition is passed as the literal column name intID with the given value and
			// the tag ID.
			mManager.mDBAgent.addConditionB("intID", id, CompareType.Equal, LogicType.none, "ID");
			mManager.mDBAgent.delete(mManager.mTableName);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "当前不存在匹配记录,没有删除成功";
				return false;
			}
		}
		/// <summary>
		/// 根据主键删除一条记录
		/// </summary>
		/// <param name="pKeys"></param>
		/// <returns></returns>
		public bool deleteByKey(object[] pKeys)
		{
			// The key values are turned into the condition, and zero affected rows is reported as
			// no matching record.
			mManager.addKeyCondition(pKeys);
			mManager.mDBAgent.delete(mManager.mTableName);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "当前不存在匹配记录,没有删除成功";
				return false;
			}

		}
		/// <summary>
		/// 根据主键删除一条记录
		/// </summary>
		/// <param name="pData"></param>
		/// <returns></returns>
		public bool deleteByKey(T pData)
		{
			mManager.addKeyCondition(pData);
			mManager.mDBAgent.delete(mManager.mTableName);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "当前不存在匹配记录,没有删除成功";
				return false;
			}
		}
		
		/// <summary>
		/// 按条件删除
		/// </summary>
		/// <returns></returns>
		public bool deleteByCondition()
		{
			// The delete filters only on conditions already placed on the agent. With none pending
			// it is unrestricted.
			if (mManager.mDBAgent == null) throw new System.NullReferenceException("此处不能传递为空的DBAgent对像");
			mManager.mDBAgent.delete(mManager.mTableName);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "当前不存在匹配记录,没有删除成功";
				return false;
			}
		}
		/// <summary>
		/// 通过指定的index和对应的查询条件删除记录
		/// </summary>
		/// <param name="pConditions"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public bool deleteByIndex(object[] pConditions, int index)
		{
			// With the default addFieldCondition the index is ignored and pConditions are used as
			// key values.
			mManager.addFieldCondition(pConditions, index);
			mManager.mDBAgent.delete(mManager.mTableName);
			if (mManager.mDBAgent.affectedRecord > 0)
			{
				return true;
			}
			else
			{
				mManager.info = "当前不存在匹配记录,没有删除成功";
				return false;
			}
		}
	}

}
