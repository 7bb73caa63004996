/*
 * Implements the reader-based queries for OleDb and Access connections. Each method first puts its
 * conditions and the select list on the manager's shared agent, then reads through the agent and
 * casts the result to OleDbDataReader. Every row is converted with the manager's loadFromReader,
 * and the reader is closed in finally. The single-row methods return default(T) and set info when
 * nothing matches. The list methods return an empty list instead.
 */
using System;
using System.Collections.Generic;
using System.Data.OleDb;
using Lorvinix.DBProxy.DBFacade;

namespace Lorvinix.DBProxy.DBFacade
{
	/// <summary>
	/// oleDB数据访问实现
	/// </summary>
	public  sealed class OleDbDBAccessFunction<T> : DBAccessFunction<T>
	{
		internal OleDbDBAccessFunction(DbAccessBase<T> daBase)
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
			OleDbDataReader dr = null;
			try
			{
				// The key condition is placed on the agent before the select list, and read then
				// combines both for mTableName.
				mManager.addKeyCondition(pKeys);
				mManager.addSelect();
				dr = (mManager.mDBAgent.read(mManager.mTableName) as OleDbDataReader);
				// No match returns default(T) with a message in info. The finally block still
				// closes the reader.
				if (!dr.HasRows)
				{
					mManager.info = "系统不存在此指定条件的记录,可能已被其他操作员删除.";
					return default(T);
				}
				dr.Read();
				// Only the first matching row is read. This method passes 1 as the row index,
				// while the other single-row methods pass 0.
				return mManager.loadFromReader(dr, 1);

			}
			finally
			{
				// closeReader is reached on every path, including the early return and exceptions,
				// and it is given null when read was never reached.
				mManager.mDBAgent.closeReader(dr);
			}
		}
		/// <summary>
		/// 通过条件取得一条记录
		/// </summary>
		/// <returns></returns>
		public override T getOneByCondition()
		{
			if (mManager.mDBAgent == null) throw new System.NullReferenceException("此处不能传递为空的DBAgent对像");
			OleDbDataReader dr = null;
			try
			{
				mManager.addSelect();
				dr = (mManager.mDBAgent.read(mManager.mTableName) as OleDbDataReader);
				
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
		/// 通过指定的index和对应的查询条件取得一个对像
		/// </summary>
		/// <param name="pConditions"></param>
		/// <param name="i"></param>
		/// <returns></returns>
		public override T getOneByIndex(object[] pConditions, int index)
		{
			OleDbDataReader dr = null;
			try
			{
				// This uses the manager's addFieldCondition, so index selects the field only if
				// the subclass overrides that method.
				mManager.addFieldCondition(pConditions, index);
				mManager.addSelect();
				dr = (mManager.mDBAgent.read(mManager.mTableName) as OleDbDataReader);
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
			OleDbDataReader dr = null;
			try
			{
				mManager.addSelect();
				dr=(mManager.mDBAgent.read(mManager.mTableName) as OleDbDataReader);
				// An empty result still returns a new, non-null list.
				List<T> arr=new List<T>();
				int i=0;
				if(dr.HasRows)
				{
					while( dr.Read())
					{
						// Row indexes passed to loadFromReader start at 1. The pre-increment turns
						// i from 0 into 1 for the first row.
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
            OleDbDataReader dr = null;
            try
            {
                mManager.addSelect();
                // No condition is added here, so every row is returned only when no conditions are
                // pending on the agent.
                dr = (mManager.mDBAgent.read(mManager.mTableName) as OleDbDataReader);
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
			OleDbDataReader dr = null;
			try
			{
				mManager.addFieldCondition(pConditions,index);
				mManager.addSelect();
				dr=(mManager.mDBAgent.read(mManager.mTableName) as OleDbDataReader);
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
			OleDbDataReader dr =null;
			try
			{
				mManager.addSelect();
				dr=(mManager.mDBAgent.readPage(mManager.mTableName) as OleDbDataReader);
				List<T> arr=new List<T>();
				// The index starts after all earlier pages. For example, pageSize 10 and pageNow 2
				// start i at 20, so the rows read are numbered 21 to 30.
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
			if(mManager.mDBAgent==null) throw new System.NullReferenceException("分页读取不能传递为空的DBAgent对像");
			OleDbDataReader dr =null;
			try
			{
				mManager.addSelect();
				// readPage is used instead of read, so the agent's pageSize and pageNow decide
				// which slice of the rows is returned.
				dr=(mManager.mDBAgent.readPage(mManager.mTableName) as OleDbDataReader);
				List<T> arr=new List<T> ();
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
		/// <param name="pKeys"></param>
		/// <param name="index"></param>
		/// <returns></returns>
		public override List<T> getPageListByIndex(object[] pKeys, int index)
		{
			OleDbDataReader dr =null;
			try
			{
				// The field condition goes on the agent before readPage, so it filters the rows
				// that are paged.
				mManager.addFieldCondition(pKeys, index);
				mManager.addSelect();
				dr=(mManager.mDBAgent.readPage(mManager.mTableName) as OleDbDataReader);
				List<T> arr=new List<T> ();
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
