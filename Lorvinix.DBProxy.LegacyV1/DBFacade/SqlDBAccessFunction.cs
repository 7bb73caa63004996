/*
 * Implements the reader-based queries for SQL Server through SqlClient. Each method first puts its
 * conditions and the select list on the manager's shared agent, then reads through the agent and
 * casts the result to SqlDataReader. Each row is turned into T by loadFromReader, and the reader
 * is closed in finally whether the method returns or throws. Lookups that find nothing return
 * default(T) and set info, and lists come back empty rather than null.
 */
using System;
using System.Collections.Generic;
using System.Data.SqlClient;
using Lorvinix.DBProxy.DBFacade;

namespace Lorvinix.DBProxy.DBFacade
{
	/// <summary>
	/// sql数据访问实现
	/// </summary>
	public sealed class SqlDBAccessFunction<T> : DBAccessFunction<T>
	{
		internal SqlDBAccessFunction(DbAccessBase<T> daBase)
		{
			// The accessor that owns this object is kept as mManager so every method can reach its
			// hooks, table name and agent.
			mManager = daBase;
		}
		/// <summary>
		/// 通过主键取得一条记录
		/// </summary>
		/// <param name="pKeys"></param>
		/// <returns></returns>
		public override T getOneByKey(object[] pKeys)
		{
			SqlDataReader dr = null;
			try
			{
				// The key condition must be on the agent before read, because read builds its
				// query from what the agent holds at that moment.
				mManager.addKeyCondition(pKeys);
				mManager.addSelect();
				dr = (mManager.mDBAgent.read(mManager.mTableName) as SqlDataReader);
				// No match returns default(T) with a message in info. The finally block still
				// closes the reader.
				if (!dr.HasRows)
				{
					mManager.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
					return default(T);
				}
				dr.Read();
				// Only the first matching row is read, and it is passed to loadFromReader with row
				// index 0.
				return mManager.loadFromReader(dr, 0);

			}
			finally
			{
				// closeReader runs on every path and is given null if read was never reached.
				mManager.mDBAgent.closeReader(dr);
			}
		}
		/// <summary>
		/// 通过条件取得一条记录
		/// </summary>
		/// <returns></returns>
		public override T getOneByCondition()
		{
			// The agent is checked up front because a disposed accessor leaves mDBAgent null.
			if (mManager.mDBAgent == null) throw new System.NullReferenceException("此处不能传递为空的DBAgent对像");
			SqlDataReader dr = null;
			try
			{
				mManager.addSelect();
				dr = (mManager.mDBAgent.read(mManager.mTableName) as SqlDataReader);
				
				if (!dr.HasRows)
				{
					mManager.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
					return default(T);
				}                
				dr.Read();
              return mManager.loadFromReader(dr, 0);
			}
			finally
			{
				mManager.mDBAgent.closeReader(dr);
			}
		}
		/// <summary>
		///  通过指定的index和对应的查询条件取得一个对像
		/// </summary>
		/// <param name="pConditions"></param>
		/// <param name="i"></param>
		/// <returns></returns>
		public override T getOneByIndex(object[] pConditions, int index)
		{
			SqlDataReader dr = null;
			try
			{
				// This uses the manager's addFieldCondition, so the index selects a field only if
				// the subclass overrides that method.
				mManager.addFieldCondition(pConditions,index);
				mManager.addSelect();
				dr = (mManager.mDBAgent.read(mManager.mTableName) as SqlDataReader);
				if (!dr.HasRows)
				{
					mManager.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
					return default(T);
				}
				dr.Read();
				return mManager.loadFromReader(dr, 0);

			}
			finally
			{
				mManager.mDBAgent.closeReader(dr);
			}
		}

		/// <summary>
		/// 通过条件取得一个List
		/// </summary>
		/// <returns></returns>
		public override List<T> getListByCondition()
		{
			if(mManager.mDBAgent==null) throw new System.NullReferenceException("此处不能传递为空的DBAgent对像");
			SqlDataReader dr = null;
			try
			{
				mManager.addSelect();
				dr=(mManager.mDBAgent.read(mManager.mTableName) as SqlDataReader);
				// An empty result still returns a new, non-null list.
				List<T> arr=new List<T>();
				int i=0;
				if(dr.HasRows)
				{
					while( dr.Read())
					{
						// Row indexes start at 1 because i is pre-incremented from 0 before the
						// first row is loaded.
						arr.Add(mManager.loadFromReader(dr, ++i));                         
					}
			   }
				return arr;
			} 
			finally
			{
				mManager.mDBAgent.closeReader(dr);
			}
		}
	   
		/// <summary>
		/// 取得所有记录
		/// </summary>
		/// <returns></returns>
		public override List<T> getList()
		{
            SqlDataReader dr = null;
            try
            {
                mManager.addSelect();
                // No condition is added here, so every row is returned only when no conditions are
                // pending on the agent.
                dr = (mManager.mDBAgent.read(mManager.mTableName) as SqlDataReader);
                List<T> arr = new List<T>();
                int i = 0;
                if (dr.HasRows)
                {
                    while (dr.Read())
                    {
                        arr.Add(mManager.loadFromReader(dr, ++i));
                    }
                }
                return arr;
            }
            finally
            {
                mManager.mDBAgent.closeReader(dr);
            }
		}
		/// <summary>
		/// 通过指定的index和对应的查询条件取得List
		/// </summary>
		/// <param name="pConditions">查询条件</param>
		/// <param name="i">下标</param>
		/// <returns>返回对应的列表集</returns>
		public override List<T> getListByIndex(object[] pConditions, int index)
		{
			SqlDataReader dr = null;
			try
			{
				mManager.addFieldCondition(pConditions,index);
				mManager.addSelect();
				dr=(mManager.mDBAgent.read(mManager.mTableName) as SqlDataReader);
				List<T> arr=new List<T>();
				int i=0;
				if(dr.HasRows)
				{
					while( dr.Read())
					{
						arr.Add(mManager.loadFromReader(dr, ++i));                         
					}
				}
				return arr;
			} 
			finally
			{
				mManager.mDBAgent.closeReader(dr);
			}
		}

		/// <summary>
		/// 通过分页取指定记录数
		/// </summary>
		/// <param name="pageSize">页面大小</param>
		/// <param name="pageNow">取得的页码,0开始</param>
		/// <returns></returns>
		public override List<T> getPageList()
		{
			SqlDataReader dr =null;
			try
			{
				mManager.addSelect();
				// readPage uses the agent's pageSize and pageNow, so both must be set before this
				// call.
				dr=(mManager.mDBAgent.readPage(mManager.mTableName) as SqlDataReader);
                List<T> arr = new List<T>();
				// The numbering continues from earlier pages. For example, pageSize 20 and pageNow
				// 1 start i at 20, so the first row on this page is numbered 21.
				int i=mManager.mDBAgent.pageSize*mManager.mDBAgent.pageNow;
				if(dr.HasRows)
				{
					while( dr.Read())
					{
                        arr.Add(mManager.loadFromReader(dr, ++i));
					}
				}
				return arr;
			}
			finally
			{
				mManager.mDBAgent.closeReader(dr);
			}
		}
		/// <summary>
		/// 通过条件取得一分页结果
		/// </summary>
		/// <param name="pageSize">页面大小</param>
		/// <param name="pageNow">当前页码</param>
		/// <returns>一个表格</returns>
		public override List<T> getPageListByCondition()
		{
			// The message differs from the other checks only in naming paged reading. The guard
			// covers a disposed accessor whose agent is null.
			if(mManager.mDBAgent==null) throw new System.NullReferenceException("分页读取不能传递为空的DBAgent对像");
			SqlDataReader dr =null;
			try
			{
				mManager.addSelect();
				dr=(mManager.mDBAgent.readPage(mManager.mTableName) as SqlDataReader);
                List<T> arr=new List<T>();
				int i=mManager.mDBAgent.pageSize*mManager.mDBAgent.pageNow;                
				if(dr.HasRows)
				{
					while( dr.Read())
					{
						arr.Add(mManager.loadFromReader(dr, ++i));                          
					}
				}
				return arr;
			}
			finally
			{
				mManager.mDBAgent.closeReader(dr);
			}

		}
		/// <summary>
		/// 通过index取分页
		/// </summary>
		/// <param name="pConditions"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public override List<T> getPageListByIndex(object[] pConditions, int index)
		{
			SqlDataReader dr =null;
			try
			{
				// The field condition is added before the select list and readPage, so it filters
				// the rows before they are split into pages.
				mManager.addFieldCondition(pConditions,index);
				mManager.addSelect();
				dr=(mManager.mDBAgent.readPage(mManager.mTableName) as SqlDataReader);
				List<T> arr=new List<T>();
				int i=mManager.mDBAgent.pageSize*mManager.mDBAgent.pageNow;                
				if(dr.HasRows)
				{
					while( dr.Read())
					{
						arr.Add(mManager.loadFromReader(dr, ++i));                          
					}
				}
				return arr;
			}
			finally
			{
				mManager.mDBAgent.closeReader(dr);
			}
		}
	}
}
