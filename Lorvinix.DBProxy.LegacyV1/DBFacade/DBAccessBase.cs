/*
 * Base class for per-table data access: a subclass supplies the select list, key conditions,
 * parameters and the mapping from a reader row to T, and this class connects them to a DBAgent and
 * to a DBAccessFunction chosen by the SupportDb value. Every operation builds its conditions and
 * parameters on the single shared mDBAgent before the agent runs the statement, so calls on one
 * instance must not overlap. Transactions go through the same agent. The submit overloads turn
 * each entity's mRowState into an insert, delete or update.
 */
using System;
using System.Data;
using System.Data.OleDb;
using System.Collections.Generic;
using Lorvinix.DBProxy.DBFacade;
namespace Lorvinix.DBProxy.DBFacade
{
	/// <summary>
	/// 全局的操作包括CRUD接口
	/// </summary>
	public abstract class DbAccessBase<T>:IDisposable
	{
		/// <summary>
		/// 设置数据库连接字符串
		/// </summary>
		public string mConnectionString
		{
			set
			{
				_connectionString = value;
			}
			get
			{
				return _connectionString;
			}
		}
		private string _connectionString;
		/// <summary>
		/// 设置当前数据访问类型
		/// </summary>
		public SupportDb currentDBType
		{
			set
			{
				this.m_currentDBType = value;
			}
			get
			{
				return m_currentDBType;
			}

		}
		/// <summary>
		/// 不同的数据库功能实现部分如:select,insert,delete update等操作
		/// </summary>
		public DBAccessFunction<T> mFunctions;
		/// <summary>
		/// 数据库访问部件
		/// </summary>
		public DBAgent mDBAgent;
		/// <summary>
		/// 增加其他附加信息
		/// </summary>
		public string info = "";
		/// <summary>
		/// 数据库对象的表名
		/// </summary>
		public string mTableName = "";
		/// <summary>
		/// 是否禁止修改
		/// </summary>
		public bool mDisableUpdate = false;
		/// <summary>
		/// 是否禁止添加
		/// </summary>
		public bool mDisableInsert = false;

		/// <summary>
		/// 默认实例为SQL Server
		/// </summary>
		protected SupportDb m_currentDBType = SupportDb.sqlServer;
		/// <summary>
		/// 初始化Dbaccess
		/// </summary>
		/// <param name="currentDBType"></param>
		/// <param name="pConnectionString"></param>
		public DbAccessBase(SupportDb currentDBType, string pConnectionString)
		{
			// The type must be set first because getDAExtend and the agent factory both pick their
			// implementation from it. The connection string is kept here and also copied into the
			// agent that will use it.
			this.m_currentDBType = currentDBType;
			this.mFunctions = getDAExtend(this.m_currentDBType);
			this.mDBAgent = DBAgentFactory.getDBAgent(this.m_currentDBType);
			this._connectionString = pConnectionString;
			this.mDBAgent.connectionString = pConnectionString;
		}
		/// <summary>
		/// 启动一个事务
		/// </summary>
		public void beginTran()
		{
			mDBAgent.beginTransaction();
		}
		/// <summary>
		/// 取得当前事务对象,请在beginTran后进行此操作
		/// </summary>
		/// <returns></returns>
		public System.Data.IDbTransaction getTran()
		{
			return mDBAgent.dbTran;
		}
		/// <summary>
		/// 设置当前事务对象
		/// </summary>
		public void setTran(System.Data.IDbTransaction pTran)
		{
			mDBAgent.dbTran = (System.Data.Common.DbTransaction)pTran;
			// The casts require pTran to derive from DbTransaction and its Connection to derive
			// from DbConnection, otherwise an InvalidCastException is thrown. Taking a transaction
			// from getTran on one accessor and passing it here lets a second accessor run on the
			// same connection and transaction.
			mDBAgent.connection = (System.Data.Common.DbConnection)pTran.Connection;
		}
		/// <summary>
		/// 事务提交
		/// </summary>
		public void commitTran()
		{
			mDBAgent.commitTransaction(true);
		}
		/// <summary>
		/// 事务回滚
		/// </summary>
		public void rollbackTran()
		{
			mDBAgent.rollbackTransaction(true);
		}
		/// <summary>
		/// 提交更新
		/// </summary>
		/// <returns>返回受影响行数</returns>
		public int submit(T pEntity)
		{
			// Only EntityBase subclasses carry mRowState, so any other T is rejected before
			// anything runs.
			if (!(pEntity is EntityBase)) throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
			EntityBase item = (pEntity as EntityBase);
			switch (item.mRowState)
			{
				case DataRowState.Added:
					// A duplicate key makes insertByKey return false and leave its reason in info,
					// which becomes the exception message.
					if(!this.mFunctions.insertByKey(pEntity)) throw new DBProxyException(this.info);
					item.mRowState = DataRowState.Unchanged;
					break;
				case DataRowState.Deleted:
					// The result is not checked and the row state stays Deleted.
					this.mFunctions.deleteByKey(pEntity);
					break;
				case DataRowState.Modified:
					this.mFunctions.updateByKey(pEntity);
					item.mRowState = DataRowState.Unchanged;
					break;
				default:
					// Unchanged or Detached entities return 0 without reaching the database.
					return 0;
			}
			// This is the affected-row count left by the insert, delete or update that just ran.
			return mDBAgent.affectedRecord;
		}
		/// <summary>
		/// 提交更新
		/// </summary>
		/// <returns>返回受影响行数</returns>
		public int submit(List<T> pEntitys)
		{
			EntityBase item;
			// This flag stays false when every entity is Unchanged, and then nothing is executed.
			bool bCommit = false;
			foreach (T arrItem in pEntitys)
			{
				if (!(arrItem is EntityBase)) throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
				item = (arrItem as EntityBase);
				// The agent is cleared before each entity so that the key condition and parameters
				// of one entity are not mixed into the next entity's statement.
				mDBAgent.clearElement();
				switch (item.mRowState)
				{
					case DataRowState.Added:
						// The batch path calls the agent directly rather than mFunctions, so the
						// disable flags are checked here and not in DBAccessFunction.
						if (this.mDisableInsert) throw new DBProxyException("禁止添加");
						this.addParameter(arrItem, true);
						mDBAgent.addSqlString(mDBAgent.createInsert(mTableName), false);
						bCommit = true;
						break;
					case DataRowState.Deleted:
						this.addKeyCondition(arrItem);
						mDBAgent.addSqlString(mDBAgent.createDelete(mTableName), false);
						bCommit = true;
						break;
					case DataRowState.Modified:
						if (this.mDisableUpdate) throw new DBProxyException("禁止修改");
						this.addKeyCondition(arrItem);
						this.addParameter(arrItem, false);
						this.mDBAgent.addSqlString(mDBAgent.createUpdate(mTableName), false);
						bCommit = true;
						break;
					default: break;
				}
			}
			// All queued statements run in one executeSqlString call after the loop. An exception
			// thrown inside the loop means nothing has run yet.
			if(bCommit)
			{
				this.mDBAgent.executeSqlString();
				foreach (T arrItem in pEntitys)
				{
					item = (arrItem as EntityBase);
					// Deleted entities keep their Deleted state. Only Added and Modified ones
					// become Unchanged.
					if (item.mRowState == DataRowState.Added || item.mRowState == DataRowState.Modified)
					{
						item.mRowState = DataRowState.Unchanged;
					}
				}
			}
			// When bCommit is false this returns whatever affectedRecord the agent still holds
			// from earlier work.
			return mDBAgent.affectedRecord;
		}

		///下面为必须实现的方法

		/// <summary>
		/// 设置查找语句
		/// </summary>
		public abstract void addSelect();
		/// <summary>
		/// 只能通过对应的子类重写
		/// </summary>
		public abstract void addKeyCondition(object[] pKeys);
		/// <summary>
		/// 按字段下标设置查询条件,默认按主键处理
		/// </summary>
		/// <param name="pKeys"></param>
		/// <param name="pIndex"></param>
		public virtual void addFieldCondition(object[] pKeys, int pIndex)
		{
			// The default ignores pIndex and treats pConditions as key values. Subclasses override
			// this method to support other field indexes.
			this.addKeyCondition(pKeys);
		}
		/// <summary>
		/// 以实体的主键值设置条件
		/// </summary>
		public abstract void addKeyCondition(T pData);
		/// <summary>
		/// 通过编写方法处理参数
		/// <br>调用addParameter对所有字段进行赋值</br>
		/// </summary>
		public abstract void addParameter(T pData, bool pInsert);

		/// <summary>
		/// 取得信息
		/// </summary>
		/// <param name="reader">数据读取器</param>
		/// <param name="row">对应行索引</param>
		/// <returns>返回当前实体对像</returns>
		public abstract T loadFromReader(IDataReader reader, int row);

		
		/// <summary>
		/// 根据不同的需要,传递对应的数据库实现实例
		/// </summary>
		/// <param name="e1"></param>
		/// <returns></returns>
		protected DBAccessFunction<T> getDAExtend(SupportDb e1)
		{
			// oleDb and access both get the OleDb implementation. sqlServer, and any value not
			// listed, get the SqlClient implementation.
			switch (e1)
			{
				case SupportDb.oleDb:
					return new OleDbDBAccessFunction<T>(this);
				case SupportDb.sqlServer:
					return new SqlDBAccessFunction<T>(this);
				case SupportDb.access:
					return new OleDbDBAccessFunction<T>(this);
				default:
					return new SqlDBAccessFunction<T>(this);
			}
		}
		/// <summary>
		/// 析构函数
		/// </summary>
		~DbAccessBase()
		{
			// On the finalizer path the agent is not disposed, because it may already have been
			// finalized. Only the references are dropped.
			Dispose(false);
		}

		public void Dispose()
		{
			Dispose(true);
			GC.SuppressFinalize(this);        
		}

		// 标识是否已经被释放 
		private bool _disposed=false;
		/// <summary>
		/// 释放对象资源.
		/// </summary>
		/// <param name="pDisposing">为True时,释放并析构所有对像,为False只析构对像</param>
		public virtual void Dispose(bool pDisposing) 
		{
			// Repeated calls, such as Dispose followed by the finalizer, return here so the agent
			// is disposed at most once.
			if (_disposed)
				return; 
			try
			{
				if (pDisposing)
				{
					//释放数据库访问组件
					if (mDBAgent != null)
					{
						mDBAgent.Dispose();
					}
				}
				// After disposal both references are null, so any further CRUD call on this
				// instance throws a NullReferenceException.
				mFunctions = null;
				mDBAgent = null;
			}
			finally
			{
			   // Setting the flag in finally marks the object disposed even if mDBAgent.Dispose
			   // throws.
			   _disposed=true;
			}
		}

	}

}
