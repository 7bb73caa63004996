/*
 * Abstract base for provider-specific agents that builds SQL text from state held in its
 * containers: select fields (mySelectDict), values to write (myParameterList), WHERE entries
 * (myConditionList), GROUP BY (myGroupList), ORDER BY (myOrderList) and join key fields
 * (myKeyField). The create* methods render these into SELECT, paged SELECT, INSERT, INSERT…SELECT,
 * UPDATE, DELETE and TRUNCATE text, writing values as escaped literals. Execution goes through
 * abstract members such as executeNonQuery, executeReader and getCount, which subclasses
 * implement. Connections and transactions are delegated to a ConnectionManager that must be set
 * before anything runs. The containers persist between operations, so call clearElement or
 * clearAll before building an unrelated statement.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Data.Common;
using System.Data.SqlTypes;
using System.Text;
using System.Text.RegularExpressions;
using System.Threading;
using Lorvinix.DBProxy.DBArmor;
using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy
{
    [System.Security.Permissions.StrongNameIdentityPermission(System.Security.Permissions.SecurityAction.LinkDemand, PublicKey = "0024000004800000940000000602000000240000525341310004000001000100ddf92244c726a498374b033ab3eecd236708a4a7c8840a266f4b7442c703aa9802431feb24911f883fb374cdfefee9d831130558b07a9b7e12ffdb6cd2856b87e73330838979cb1eb2b0f83fb10f25d711f331dbedf92a9a5c614480fe918cfd39a7926a62555def8cb3bda39f2639d99a86bef8f4836a877449bff2626192af")]
    public abstract partial class DBAgent : IDisposable
    {
        //数据库连接机制已移动到单独的类中
        public ConnectionManager mConnectionManager;

        #region 受保护成员
        /// <summary>
        /// 数据库连接状态的记录
        /// </summary>
        protected ConnectionState _previousConnectionState;

        /// <summary>
        /// 存储带条件记录的容器
        /// </summary>
        protected Dictionary<String, ValueParameter> myParameterList;

        /// <summary>
        /// 存储带选择的容器
        /// </summary>
        protected Dictionary<String, SelectParameter> mySelectDict;
        /// <summary>
        /// 存储对象的主键
        /// </summary>
        protected Dictionary<String, SelectParameter> myKeyField;

        /// <summary>
        /// 存储带条件逻辑的容器
        /// </summary>
        protected List<ConditionParameter> myConditionList;

        /// <summary>
        /// 存储分组逻辑的容器
        /// </summary>
        protected List<ParameterBase> myGroupList;

        /// <summary>
        /// 存储排序逻辑的容器
        /// </summary>
        protected List<OrderParameter> myOrderList;

        /// <summary>
        /// 存储sql文本的容器
        /// </summary>
        protected ArrayList mySqlList;

        /// <summary>
        /// 处理Sql字符的读写互斥锁
        /// </summary>
        protected ReaderWriterLockSlim mSqlListRWLock;

        /// <summary>
        /// Backing field shared by pageSize and mTopAmount. For paged queries it is the page size;
        /// for createSelect and createInsertSelect it becomes a "top n" clause. Zero adds no limit,
        /// and clearAll resets it to zero.
        /// </summary>
        private int _PageSize = 0;//分页时的页面大小

        /// <summary>
        /// 分页时的当前页索引
        /// </summary>
        protected int mPageIndex = 0;

        /// <summary>
        /// 数据的总记录
        /// </summary>
        protected int _RecordCount = 0;

        /// <summary>
        /// Table or view name. It is normally set through objectName, which rejects quotes and
        /// leading or trailing spaces and may wrap the name in brackets. clearAll writes it
        /// straight back to empty.
        /// </summary>
        protected string _ObjectName = string.Empty;

        /// <summary>
        /// Second table, used by createFrom for joins and by updateSecond, insertSecond and
        /// deleteSecond. setJoin stores it exactly as given, without the checks that objectName
        /// applies.
        /// </summary>
        internal string mySecondObjectName = string.Empty;

        /// <summary>
        /// When true, createFrom emits a join between _ObjectName and mySecondObjectName on the key
        /// fields instead of the bare table name.
        /// </summary>
        internal bool mJoinParent = false;

        /// <summary>
        /// Join kind used by createFrom. Any value other than leftJoin or rightJoin produces INNER
        /// JOIN.
        /// </summary>
        public EMJoinTarget mJoinTarget = EMJoinTarget.innerJoin;

        /// <summary>
        /// 是否返回新主键
        /// </summary>
        protected bool myReturnIdentity = false;

        /// <summary>
        /// 数据库类型
        /// </summary>
        protected SupportDb _DbType = SupportDb.sqlServer;

        /// <summary>
        /// Zero until mCommandTimeout is assigned. While it is zero, handleCommand leaves the
        /// command's own default timeout in place.
        /// </summary>
        private int _commandTimeout = 0;

        /// <summary>
        /// 查询数据集的容器
        /// </summary>
        private DataSet myDataSet;

        /// <summary>
        /// 是否已释放资源
        /// </summary>
        private bool _disposed = false;

        /// <summary>
        /// Select语句的前缀
        /// </summary>
        protected string _selectPrefix = string.Empty;

        #endregion

        #region 公共变量

        /// <summary>
        /// 返回新增主键的值
        /// </summary>
        public object myIdentityResult;

        /// <summary>
        /// 访问数据库操作影响到的记录数(插入、修改、删除)
        /// </summary>
        public int affectedRecord = 0;

        /// <summary>
        /// 异常记录
        /// </summary>
        public String info;

        /// <summary>
        /// 附加到Where语句中的条件文本
        /// </summary>
        public string whereAppend = string.Empty;

        #endregion

        /// <summary>
        /// Creates every container empty, so the add and create methods work immediately.
        /// mConnectionManager stays null until createConnectionManager or requestConnectionManager
        /// is called. Until then, the members that reach the database fail or throw.
        /// </summary>
        public DBAgent()
        {
            myParameterList = new Dictionary<string, ValueParameter>();
            myConditionList = new List<ConditionParameter>();
            mySelectDict = new Dictionary<string, SelectParameter>();
            myKeyField = new Dictionary<string, SelectParameter>();
            myGroupList = new List<ParameterBase>();
            myOrderList = new List<OrderParameter>();
            mySqlList = new ArrayList();
            // This lock guards mySqlList in addSqlString, getSqlString, clearSqlString and the
            // index-based executeSqlString and executeSclarSqlString.
            mSqlListRWLock = new ReaderWriterLockSlim();
        }

        /// <summary>
        /// The finalizer path runs Dispose(false), which only drops references. The connection
        /// manager is not disposed here, so an owned pending transaction is not committed on this
        /// path.
        /// </summary>
        ~DBAgent()
        {
            Dispose(false);
        }

        /// <summary>
        /// 释放对像占用的资源
        /// </summary>
        public virtual void Dispose()
        {
            // Explicit disposal clears the containers and disposes the connection manager, which
            // commits any pending owned transaction and closes an owned connection.
            Dispose(true);
            // Suppressing finalization prevents a second, reference-only pass after the full
            // clean-up has already run.
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// 释放对像占用的资源
        /// </summary>
        /// <param name="disposing">是否释放托管资源</param>
        protected virtual void Dispose(bool disposing)
        {
            // Repeat calls return at once. The finally block below sets _disposed even if clean-up
            // throws, so a failed Dispose is not retried.
            if (_disposed) return;
            try
            {
                // Managed clean-up runs only on explicit Dispose. Each container is emptied before
                // its reference is dropped, so a caller still holding a container obtained through
                // conditions, parameters or groupList sees it empty.
                if (disposing)
                {
                    if (myParameterList != null && myParameterList.Count > 0) myParameterList.Clear();
                    if (myConditionList != null && myConditionList.Count > 0) myConditionList.Clear();
                    if (mySelectDict != null && mySelectDict.Count > 0) mySelectDict.Clear();
                    if (myGroupList != null && myGroupList.Count > 0) myGroupList.Clear();
                    if (myOrderList != null && myOrderList.Count > 0) myOrderList.Clear();
                    // TryEnterWriteLock waits at most 3000 ms for threads still using the batch
                    // list. If it times out, the list is not cleared and the lock is not disposed
                    // here, but both references are still dropped below.
                    if (mSqlListRWLock != null && mSqlListRWLock.TryEnterWriteLock(3000))
                    {
                        try
                        {
                            if (mySqlList != null && mySqlList.Count > 0) mySqlList.Clear();
                        }
                        finally
                        {
                            // The write lock is released before Dispose, because
                            // ReaderWriterLockSlim refuses to be disposed while it is held.
                            mSqlListRWLock.ExitWriteLock();
                            mSqlListRWLock.Dispose();
                        }
                    }
                    if (myDataSet != null) myDataSet.Dispose();
                    if (myKeyField != null) myKeyField.Clear();
                    // Disposing the manager lets it commit an owned pending transaction and close
                    // an owned connection. A connection or transaction passed in from outside is
                    // left to its owner.
                    if (mConnectionManager != null) mConnectionManager.Dispose();
                }
                // References are dropped on both paths. Afterwards every member that touches a
                // container or the manager fails, so a disposed agent must not be reused.
                mConnectionManager = null;
                myParameterList = null;
                myConditionList = null;
                mySelectDict = null;
                myGroupList = null;
                myOrderList = null;
                mySqlList = null;
                mSqlListRWLock = null;
                myDataSet = null;
                myKeyField = null;
            }
            catch
            {
            }
            finally
            {
                _disposed = true;
            }
        }

        #region 受保护方法

        #region 抽象方法

        /// <summary>
        /// 数据读取
        /// </summary>
        /// <returns></returns>
        public abstract object readValue(String pFieldName);

        /// <summary>
        /// 执行批量的Sql语名,并返回影响的记录行数
        /// </summary>
        /// <param name="pClearSqlString"></param>
        public abstract DBProxyFunctionResult<int> executeSqlString(bool pClearSqlString = false, bool disableTran = false);

        /// <summary>
        /// 读取分页后的纪录 返回的记录总数
        /// </summary>
        public abstract int getCount();

        /// <summary>
        /// 执行sql语句
        /// </summary>
        /// <param name="strReader">SQL语句</param>
        public abstract IDataReader executeReader(string strReader);

        /// <summary>
        /// 执行基本操作SQL语句，不要求查询结果
        /// </summary>
        public abstract void executeNonQuery(string strSql);

        /// <summary>
        /// 执行sql语句，返回int数值
        /// </summary>
        /// <param name="sql"></param>
        /// <returns>返回一个int数值</returns>
        protected abstract object executeSclar(String pSql);

        /// <summary>
        /// 执行sql语句，使用DataAdapter,返回Table
        /// </summary>
        /// <param name="sql">select类型的sql语句</param>

        protected abstract DataTable executeSelect(String sql);

        /// <summary>
        /// 执行sql语句，使用DataAdapter，返回DataSet
        /// </summary>
        /// <param name="strSelectSql">select类型的sql语句</param>
        protected abstract DataSet executeSelectDS(String strSelectSql);

        /// <summary>
        /// 获取DataSet数据集并追应到指定的DataSet中
        /// </summary>
        /// <param name="ds1"></param>
        /// <param name="sql"></param>
        protected abstract void executeSelectToDS(DataSet ds1, String sql);

        /// <summary>
        /// 获取DataSet数据集并追应到指定Table中
        /// </summary>
        /// <param name="ds1"></param>
        /// <param name="sql"></param>
        protected abstract String executeSelectToTable(DataTable table1, String sql);

        /// <summary>
        /// 返回符合数据库类型的时间格式
        /// </summary>
        /// <param name="pDateTime">要转换的时间信息</param>
        /// <returns>返回符合数据库类型的时间格式的字符串</returns>
        protected abstract String getDateTimeFormatForDB(DateTime pDateTime);

        /// <summary>
        /// 返回符合数据库类型匹配精度到天数的区间
        /// </summary>
        /// <param name="pDateTime">要转换的时间信息</param>
        protected abstract String getDateConditionFormatForDB(DateTime pDateTime);

        /// <summary>
        /// 释放数据读取对像
        /// </summary>
        /// <param name="reader"></param>
        public abstract void Dispose(IDataReader reader);

        #endregion

        #region 数据库连接相关

        /// <summary>
        /// 创建连接管理,指定连接字符串
        /// </summary>
        /// <param name="pConnectionString"></param>
        public SuccessFailResult createConnectionManager(SupportDb pDbType, String pConnectionString)
        {
            // An empty string is refused before the current manager is examined.
            if (String.IsNullOrEmpty(pConnectionString)) return SuccessFailResult.createFailResult("连接字符串不能为空");
            if (mConnectionManager != null)
            {
                if (!String.IsNullOrEmpty(mConnectionManager.mConnectionString))
                {
                    // The same string, compared ignoring case under the current culture, keeps the
                    // existing manager. The call returns a do-nothing result rather than a
                    // failure.
                    if (mConnectionManager.mConnectionString.Equals(pConnectionString, StringComparison.CurrentCultureIgnoreCase))
                        return SuccessFailResult.createDoNothingResult("重复的连接字符串传值，直接忽略");
                }
                // A manager with a pending transaction or an open connection is never swapped out,
                // so statements already running through it keep their connection.
                if (mConnectionManager.mIsInTransaction) return SuccessFailResult.createFailResult("正在执行的事务，不能变更");
                if (mConnectionManager.mConnectionIsOpen) return SuccessFailResult.createFailResult("活动的数据库连接，不能变更");
            }
            // The new manager owns its connection. It creates the connection lazily from the
            // string on the first open or beginTransaction, and closes it itself.
            mConnectionManager = new ConnectionManager(pDbType, pConnectionString);
            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// 创建连接管理,指定连接对像
        /// </summary>
        /// <param name="pConnection"></param>
        public SuccessFailResult createConnectionManager(SupportDb pDbType, DbConnection pConnection)
        {
            if (pConnection == null) return SuccessFailResult.createFailResult("连接对像不能为空");
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mConnection != null)
                {
                    // Equals on the connection object decides the duplicate case. Passing the same
                    // connection again keeps the current manager.
                    if (mConnectionManager.mConnection.Equals(pConnection))
                        return SuccessFailResult.createDoNothingResult("重复的连接对像传值，直接忽略");
                }
                if (mConnectionManager.mIsInTransaction) return SuccessFailResult.createFailResult("正在执行的事务，不能变更");
                if (mConnectionManager.mConnectionIsOpen) return SuccessFailResult.createFailResult("活动的数据库连接，不能变更");
            }
            // The caller keeps ownership of the connection. The manager closes it only if the
            // manager opened it, based on the state recorded at construction and at open.
            mConnectionManager = new ConnectionManager(pDbType, pConnection);
            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// 创建连接管理,指定事务对像
        /// </summary>
        /// <param name="pConnection"></param>
        public SuccessFailResult createConnectionManager(SupportDb pDbType, DbTransaction pTransaction)
        {
            // Null is refused before the existing manager is consulted.
            if (pTransaction == null) return SuccessFailResult.createFailResult("连接事务对像不能为空");
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mTransaction != null)
                {
                    if (mConnectionManager.mTransaction.Equals(pTransaction))
                        return SuccessFailResult.createDoNothingResult("重复的事务传值，直接忽略");
                }
                if (mConnectionManager.mIsInTransaction) return SuccessFailResult.createFailResult("正在执行的事务，不能变更");
                if (mConnectionManager.mConnectionIsOpen) return SuccessFailResult.createFailResult("活动的数据库连接，不能变更");
            }
            // With a passed-in transaction, the manager never opens, commits, rolls back or closes
            // anything. Whoever began the transaction must end it.
            mConnectionManager = new ConnectionManager(pDbType, pTransaction);
            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// 创建对接管理对像及内容的引用
        /// </summary>
        /// <param name="pConnectionManager"></param>
        /// <returns></returns>
        public SuccessFailResult requestConnectionManager(SupportDb pDbType, ConnectionManager pConnectionManager)
        {
            // Only a missing source is refused here. The checks below protect this agent's own
            // manager, not the source's.
            if (pConnectionManager == null) return SuccessFailResult.createFailResult("导入连接参数不能为空");
            if (mConnectionManager != null)
            {
                if (mConnectionManager.mIsInTransaction) return SuccessFailResult.createFailResult("正在执行的事务，不能变更");
                if (mConnectionManager.mConnectionIsOpen) return SuccessFailResult.createFailResult("活动的数据库连接，不能变更");
            }

            // The source manager's most specific state wins: first its transaction, then its
            // connection, then its connection string. The first two share live objects with the
            // source, so this agent runs in the same transaction or connection without owning it.
            // A string alone gives this agent a separate connection that it owns.
            if (pConnectionManager.mTransaction != null)
            {
                mConnectionManager = new ConnectionManager(pDbType, pConnectionManager.mTransaction);
            }
            else if (pConnectionManager.mConnection != null)
            {
                mConnectionManager = new ConnectionManager(pDbType, pConnectionManager.mConnection);
            }
            else if (!String.IsNullOrEmpty(pConnectionManager.mConnectionString))
            {
                mConnectionManager = new ConnectionManager(pDbType, pConnectionManager.mConnectionString);
            }
            else
            {
                return SuccessFailResult.createFailResult("目标连接对像中没有有效的连接信息");
            }
            return SuccessFailResult.mSuccessResult;
        }

        /// <summary>
        /// Forwards to the manager and dereferences it directly, so mConnectionManager must be set
        /// before this is read or written.
        /// </summary>
        protected Boolean mCloseConnectionByReader
        {
            get { return mConnectionManager.mCloseConnectionByReader; }
            set { mConnectionManager.mCloseConnectionByReader = value; }
        }

        /// <summary>
        /// 获取或设置数据库连接字符串
        /// 获取将返回连接管理对像中的连接字符串
        /// 设定将替换掉连接管理对像中的连接字符串,请确保有正确的值传入
        /// </summary>
        public String connectionString
        {
            get
            {
                // Unlike the connection and dbTran getters, this getter returns empty instead of
                // throwing when no manager exists.
                if (mConnectionManager != null) return mConnectionManager.mConnectionString;
                return String.Empty;
            }
            set
            {
                // A null or empty value is silently ignored. Any other value goes through
                // createConnectionManager using the current mDBType, so set mDBType first.
                if (!String.IsNullOrEmpty(value))
                {
                    var tResult = createConnectionManager(mDBType, value);
                    // Any result other than resultSuccess is raised as a DBProxyException carrying
                    // the result's message.
                    if (tResult.mResult != EMSuccessFail.resultSuccess)
                    {
                        throw new DBProxyException(tResult.mInfo);
                    }
                }
            }
        }

        /// <summary>
        /// 获取或设置数据库连接对像
        /// 获取将返回连接管理对像中的数据库连接对像
        /// 设定将替换掉连接管理对像中的数据库连接对像,请确保有正确的值传入
        /// </summary>
        public DbConnection connection
        {
            get
            {
                // Without a manager this throws instead of returning null, so check with
                // connectionString or catch the exception.
                if (mConnectionManager != null) return mConnectionManager.mConnection;
                throw new DBProxyException("没有有效的数据库连接");
            }
            set
            {
                // A null value is ignored. A connection is accepted only when the manager has no
                // pending transaction and no open connection.
                if (value != null)
                {
                    var tResult = createConnectionManager(mDBType, value);
                    if (tResult.mResult != EMSuccessFail.resultSuccess)
                    {
                        throw new DBProxyException(tResult.mInfo);
                    }
                }
            }
        }

        /// <summary>
        /// 获取或设置数据库连接事务对像
        /// 获取将返回连接管理对像中的数据库连接事务对像
        /// 设定将替换掉连接管理对像中的数据库连接事务对像,请确保有正确的值传入
        /// </summary>
        public DbTransaction dbTran
        {
            get
            {
                if (mConnectionManager != null) return mConnectionManager.mTransaction;
                throw new DBProxyException("没有有效的数据库事务对像");
            }
            set
            {
                // DBFacade.DbAccessBase.setTran hands in a transaction to take part in.
                if (value != null)
                {
                    var tResult = createConnectionManager(mDBType, value);
                    if (tResult.mResult != EMSuccessFail.resultSuccess)
                    {
                        throw new DBProxyException(tResult.mInfo);
                    }
                }
            }
        }

        /// <summary>
        /// 标记开始事务,将保持数据库事务状态直到事务被提交或回滚
        /// 该方法会判定与数据库的连接状态,如果已连接将返回异常信息
        /// </summary>
        public virtual void beginTransaction()
        {
            // The manager ignores this call when it was built from a caller's connection or
            // transaction. In that case no transaction of this agent's own is started.
            if (mConnectionManager != null) mConnectionManager.beginTransaction();
            else
                throw new DBProxyException("无有效数据库连接管理对像");
        }

        /// <summary>
        /// 提交已有事务或回滚已有数据库操作
        /// 提交事务或回滚操作将关闭自动打开的数据库连接
        /// 在没有开启事务的情况下,会发生异常
        /// </summary>
        public virtual void commitTransaction(bool pCloseConnection)
        {
            // The manager is always asked to commit without closing. It commits only an owned
            // transaction on an open connection and does nothing otherwise. closeConnection or
            // Dispose closes the connection afterwards.
            if (mConnectionManager != null) mConnectionManager.commitTransaction(false);
            else
                throw new DBProxyException("无有效数据库连接管理对像");
        }

        /// <summary>
        /// 提交已有事务或回滚已有数据库操作
        /// 提交事务或回滚操作将关闭自动打开的数据库连接
        /// 在没有开启事务的情况下,会发生异常
        /// </summary>
        public virtual void rollbackTransaction(bool pCloseConnection)
        {
            // Rolls back only an owned transaction on an open connection. A passed-in transaction
            // is left for its owner, and the connection stays as it is.
            if (mConnectionManager != null) mConnectionManager.rollbackTransaction(false);
            else
                throw new DBProxyException("无有效数据库连接管理对像");
        }

        /// <summary>
        /// 打开数据库连接
        /// </summary>
        public SuccessFailResult openConnection()
        {
            // A missing manager becomes a failure result, not an exception, so callers must check
            // the returned result.
            if (mConnectionManager != null) return mConnectionManager.openConnection();
            else
                return SuccessFailResult.createFailResult("无有效数据库连接管理对像");
        }

        /// <summary>
        /// 关闭数据库连接
        /// </summary>
        public SuccessFailResult closeConnection()
        {
            if (mConnectionManager != null)
            {
                // The manager decides what closing means. An owned connection stays open while a
                // transaction is pending. Otherwise it is closed only if it was closed before the
                // matching open. A caller's transaction is never touched.
                mConnectionManager.closeConnection();
                return SuccessFailResult.mSuccessResult;
            }
            return SuccessFailResult.createFailResult("无有效数据库连接管理对像");
        }

        /// <summary>
        /// 开始数据库连接
        /// </summary>
        protected SuccessFailResult connectionBegin()
        {
            // Subclass executors use this to open before running a statement, and pair each call
            // with connectionEnd. The manager records the earlier state, so an already open
            // connection stays open.
            if (mConnectionManager != null) return mConnectionManager.openConnection();
            return SuccessFailResult.createFailResult("无有效数据库连接管理对像");
        }
        /// <summary>
        /// 开始数据库连接
        /// </summary>
        protected SuccessFailResult connectionBegin(ref CommandBehavior pCmdBehavior)
        {
            // Reader variant. pCmdBehavior comes back as CloseConnection when the reader should
            // close the connection itself. It comes back as Default when the connection must
            // outlive the reader, as with a pending transaction or a caller's connection that was
            // already open.
            if (mConnectionManager != null) return mConnectionManager.openReaderConnection(ref pCmdBehavior);


            return SuccessFailResult.createFailResult("无有效数据库连接管理对像");
        }

        /// <summary>
        /// 结束数据库连接
        /// </summary>
        protected SuccessFailResult connectionEnd(bool pForceClose = false)
        {
            if (mConnectionManager != null)
            {
                // Always goes through the manager's closeConnection. The manager's recorded state
                // decides whether anything is actually closed.
                mConnectionManager.closeConnection();
                return SuccessFailResult.mSuccessResult;
            }
            return SuccessFailResult.createFailResult("无有效数据库连接管理对像");
        }
        #endregion

        /// <summary>
        /// 添加Sum或avg或max或min或selectAll或group语句到查询列表中 EMSelectStatistics
        /// 如果是Group,将加入分组内容
        /// </summary>
        /// <param name="field">需要查询的字段字符串指定</param>
        public void addSelectStatistics(String field, EMSelectStatistics pStatistics)
        {
            // The statistic kind is passed to SelectParameter, which renders it. For aggregate
            // kinds, the alias equals the field name, so the result column and the dictionary key
            // both stay the plain field name, for example this["Qty"] after a SUM on Qty.
            var tSelect = new SelectParameter(this, pStatistics);
            tSelect.Name = field;
            //Group语句与排序性质一样,故不设置别名
            if (pStatistics != EMSelectStatistics.GROUP && pStatistics != EMSelectStatistics.NONE)
            {
                tSelect.alias = field;
            }
            addSelect(tSelect);
            // GROUP also puts the field into GROUP BY, so the selected column and the grouping
            // stay in step.
            if (pStatistics == EMSelectStatistics.GROUP)
            {
                addGroup(field);
            }
        }

        /// <summary>
        /// 创建Insert语句,将查询语句插入指定表格中
        /// </summary>
        protected String createInsertSelect(String tableName)
        {
            // Builds INSERT INTO table(columns) SELECT …. Both the column list and the selected
            // fields come from mySelectDict in one enumeration order, so each selected value lands
            // in the column of the same entry. It throws when no select field was added.
            if (mySelectDict == null || mySelectDict.Count == 0)
            {
                info = "请添加要增加的记录字段";
                throw new DBProxyException(info);
            }
            StringBuilder sbInsert = new StringBuilder(" INSERT INTO ");
            sbInsert.Append(tableName).Append("(");
            var tFieldNames = new List<string>();
            StringBuilder sbSelect;
            foreach (var select in mySelectDict.Values)
            {
                // getName(true, true) renders the target column form, while createSelectField uses
                // getName(false) with aliases for the source side.
                tFieldNames.Add(select.getName(true, true));
            }
            sbInsert.Append(string.Join(",", tFieldNames.ToArray())).Append(")");

            sbSelect = new StringBuilder("SELECT");
            if (!string.IsNullOrEmpty(_selectPrefix))
            {
                sbSelect.Append(" ").Append(_selectPrefix).Append(" ");
                // The prefix is cleared once used, so setSelectPrefix affects only the next
                // statement built.
                _selectPrefix = string.Empty;
            }
            // Same "top n" rule as createSelect: a non-zero pageSize limits how many rows the
            // SELECT copies.
            int top = pageSize;
            if (top > 0)
                sbSelect.Append(" ").Append(" top ").Append(top);


            String tSelect = createSelectField();
            sbSelect.Append(tSelect).Append(" FROM ").Append(createFrom());
            String tWhere = createWhere();
            // The length test drops a WHERE that would be empty.
            if (tWhere != null && tWhere.Length > 5)
                sbSelect.Append(tWhere);

            sbSelect.Append(" ").Append(createGroup()).Append(" ");
            sbSelect.Append(" ").Append(createOrder()).Append(" ");
            // These two database types get a trailing semicolon. The other builders in this class
            // apply the same rule.
            if (mDBType == SupportDb.mysql || mDBType == SupportDb.oracle)
            {
                sbSelect.Append(";");
            }
            sbInsert.Append(" ").Append(sbSelect.ToString());
            return sbInsert.ToString();
        }

        /// <summary>
        /// 查询将结果复制到另外表表
        /// </summary>
        /// <param name="pTableName"></param>
        public void selectAndInsertTo(string pTableName)
        {
            // Builds the statement from the current select fields, conditions, group and order,
            // then runs it through executeNonQuery.
            var sqlstr = createInsertSelect(pTableName);
            executeNonQuery(sqlstr);
        }

        /// <summary>
        /// 因为在外面不能访问datarow，所以添加了这个方法,只能在单表时调用,联合表将使用另外的连接方式
        /// </summary>
        public void setJoin(bool pJoin, String pSecondObjectName, EMJoinTarget pJoinTarget = EMJoinTarget.innerJoin)
        {
            // Only stores the settings. createFrom reads them later, and the join also needs
            // addKeyField entries.
            mJoinParent = pJoin;
            mySecondObjectName = pSecondObjectName;
            mJoinTarget = pJoinTarget;
        }

        public string createFrom()
        {
            // Without a join, the stored, already checked table name is used as is.
            if (!mJoinParent) return _ObjectName;
            // A join without key fields has no ON clause to build, so it is refused.
            if (myKeyField.Count == 0) throw new DBProxyException("Table need key field!");
            StringBuilder sbFrom = new StringBuilder();
            sbFrom.Append(_ObjectName);
            switch (mJoinTarget)
            {
                case EMJoinTarget.leftJoin:
                    sbFrom.Append(" LEFT JOIN ");
                    break;
                case EMJoinTarget.rightJoin:
                    sbFrom.Append(" RIGHT JOIN ");
                    break;
                default:
                    sbFrom.Append(" INNER JOIN ");
                    break;
            }
            sbFrom.Append(" ").Append(mySecondObjectName);
            sbFrom.Append(" ON  ");
            bool tIsFirst = true;
            // Each key field joins columns of the same name in both tables. For example, A and B
            // with keys Id and Ver give "A INNER JOIN  B ON  A.Id=B.Id and A.Ver=B.Ver".
            foreach (var keyField in myKeyField.Values)
            {
                if (!tIsFirst)
                {
                    sbFrom.Append(" and ");
                }
                //可以使用Name的原因是只有为了Select Where 才会用到
                sbFrom.Append(_ObjectName).Append(".").Append(keyField.Name).Append("=").Append(mySecondObjectName).Append(".").Append(keyField.Name);
                tIsFirst = false;
            }
            return sbFrom.ToString();
        }
        #region 受保护属性

        /// <summary>
        /// 获得或设置数据库类型的属性
        /// </summary>
        public SupportDb mDBType
        {
            get { return _DbType; }
            set { _DbType = value; }
        }

        /// <summary>
        /// 获得或设置执行命令时超时时间
        /// </summary>
        public int mCommandTimeout
        {
            get { return _commandTimeout; }
            // Clamped to 10–3600 seconds. Setting 5 stores 10, and setting 7200 stores 3600. After
            // any assignment the value is at least 10, so handleCommand then always applies it.
            set { _commandTimeout = Math.Min(3600, Math.Max(10, value)); }
        }
        protected EMHandleResult handleCommand(IDbCommand pCmd)
        {
            if (pCmd == null) return EMHandleResult.handleFail;
            // Zero means "never assigned", and the command keeps its provider default timeout.
            if (mCommandTimeout > 0)
            {
                pCmd.CommandTimeout = mCommandTimeout;
            }
            return EMHandleResult.handleOK;
        }
        #endregion

        /// <summary>
        /// 访问select返回的数据
        /// </summary>
        /// <param name="sqlSelectField">当前select语句中写的selectfield列名</param>
        /// <returns>直接返回Object对象withselect语句中的变量名</returns>
        public object this[String pKey]
        {
            get
            {
                // The key is the name passed to addSelect or the indexer setter. A name that was
                // never added throws KeyNotFoundException.
                return mySelectDict[pKey].mValue;
            }
            set
            {
                // An existing key only changes that SelectParameter's value, not the dictionary.
                // This keeps executeSelectOne's enumeration of the keys valid while it writes
                // results back.
                if (mySelectDict.ContainsKey(pKey))
                {
                    mySelectDict[pKey].mValue = value;
                }
                else
                {
                    // A new key adds a select field. That field then appears in later generated
                    // SELECT lists as well as holding the value.
                    SelectParameter select = new SelectParameter(this);
                    select.Name = pKey;
                    select.mValue = value;
                    mySelectDict.Add(pKey, select);
                }
            }
        }

        /// <summary>
        /// 获取或设置对象名称
        /// </summary>
        public String objectName
        {
            get { return _ObjectName; }
            set
            {
                String tObjectName = value;
                // Validation runs on the raw value: a quote, or a leading or trailing space,
                // throws. The trimmed name is then passed to packetObjec, which may wrap it in
                // brackets.
                checkInvalidChar(tObjectName, "表格名:" + tObjectName);
                _ObjectName = packetObjec(tObjectName.Trim());
            }
        }

        #endregion

        /// <summary>
        /// 分页查询时:每页记录数;查询时选择限制返回的记录数.
        /// </summary>
        public int pageSize { get { return _PageSize; } set { _PageSize = value; } }
        /// <summary>
        /// 获取或者设置分页或者顶部记录数
        /// </summary>
        public int mTopAmount { get { return _PageSize; } set { _PageSize = value; } }

        /// <summary>
        /// 分页查询时:总共共有多少页
        /// </summary>
        public int pageCount
        {
            get
            {
                // Zero records means zero pages, without calling getPageCount. That avoids its
                // exception when pageSize is also zero.
                if (recordCount == 0)
                {
                    return 0;
                }
                // For example, 25 records with pageSize 10 gives 3 pages.
                return getPageCount(recordCount, pageSize);
            }
        }

        /// <summary>
        /// 分页查询时:带条件查询后的总记录数
        /// </summary>
        public int recordCount { get { return _RecordCount; } }

        /// <summary>
        /// 分页查询时:当前是第几页
        /// </summary>
        public int pageNow { get { return mPageIndex; } set { mPageIndex = value; } }

        /// <summary>
        /// 前往第一页记录
        /// </summary>
        public bool flipFirstPage()
        {
            // Returns false when already on the first page, so callers can tell whether the page
            // changed.
            if (mPageIndex > 0)
            {
                mPageIndex = 0;
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// 前往前一页记录
        /// </summary>
        public bool flipPreviousPage()
        {
            // Page indexes are zero-based, and the index never goes below 0.
            if (mPageIndex > 0)
            {
                mPageIndex--;
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// 前往后一页记录
        /// </summary>
        public bool flipNextPage()
        {
            // With 25 records and pageSize 10 (3 pages), the index moves 0→1→2, then returns
            // false. With no records pageCount is 0, the bound is -1, and no move is possible.
            if (mPageIndex < pageCount - 1)
            {
                mPageIndex++;
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// 前往最后一页记录
        /// </summary>
        public bool flipLastPage()
        {
            // Jumps to pageCount - 1, so it needs recordCount to be set by a prior count, as
            // readPage and selectPage do.
            if (mPageIndex < pageCount - 1)
            {
                mPageIndex = pageCount - 1;
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// 指示分页后的记录游标是否在起始记录开始
        /// 在这种情公下无法相前读取记录
        /// </summary>
        public bool pageBof { get { return mPageIndex <= 0; } }

        /// <summary>
        /// 指示分页后的记录指针是否达到结尾
        /// 在这种情况下无法向后读取记录
        /// </summary>
        public bool pageEof { get { return mPageIndex >= pageCount - 1; } }

        /// <summary>
        /// 执行SQL语句(视句子类型而定)
        /// </summary>
        public ArrayList sqlList { get { return (ArrayList)mySqlList.Clone(); } }

        /// <summary>
        /// 添加要执行的Sql脚本
        /// isNew-是否添加到一个新行
        /// </summary>
        /// <param name="pSql"></param>
        public void addSqlString(String pSql, bool isNew)
        {
            // All edits to the batch list happen under the write lock, so concurrent add, read and
            // clear calls see whole entries.
            mSqlListRWLock.EnterWriteLock();
            try
            {
                // sqlStringBreakChar is appended to every statement. It is empty here, but a
                // subclass may override it.
                pSql += sqlStringBreakChar;
                // isNew forces a separate entry. The executors run each entry as its own command
                // text.
                if (isNew)
                {
                    mySqlList.Add(pSql);
                    return;
                }

                // With an empty list, the first statement always starts a new entry whatever isNew
                // says.
                if (mySqlList.Count == 0)
                {
                    mySqlList.Add(pSql);
                    return;
                }

                // Otherwise the statement is merged into the last entry, so several statements go
                // to the database together.
                String tSql = (String)mySqlList[mySqlList.Count - 1];
                if (tSql.Length == 0)
                {
                    tSql = pSql;
                }
                else
                {

                    // An entry already longer than 65535 characters takes no more text. The
                    // statement starts a fresh entry instead, which bounds the size of one
                    // command.
                    if (tSql.Length > 65535)
                    {
                        mySqlList.Add(pSql);
                        return;
                    }

                    // Merged statements are separated by " \r\n ". For example, "A" followed by
                    // "B" gives "A \r\n B".
                    tSql = tSql + " \r\n " + pSql;
                }

                mySqlList[mySqlList.Count - 1] = tSql;
            }
            finally
            {
                mSqlListRWLock.ExitWriteLock();
            }
        }
        /// <summary>
        /// executeSqlStringInternel splits text on "\r\nGO". An override returning text that
        /// contains that sequence therefore makes each added statement run as its own command.
        /// </summary>
        protected virtual string sqlStringBreakChar
        {
            get
            {
                //mysql不支持独立的go语句,含有go片断会导至在编译脚本时报错,
                //如果有需要使用批量语句的需求可以参考mysql文档自行解决
                //*** mysql批量脚本支持使用delimiter关键词可以自定义语句分隔符
                return "";
            }
        }

        /// <summary>
        /// 添加要执行的Sql脚本
        /// </summary>
        /// <param name="pSql"></param>
        public void addSqlString(String strSql)
        {
            // Statements that must run alone get their own entry. All others are merged into the
            // current batch entry.
            if (checkBatchClash(strSql))
            {
                addSqlString(strSql, true);
            }
            else
            {
                addSqlString(strSql, false);
            }
        }

        /// <summary>
        /// Each text is a regular expression matched anywhere in the statement, ignoring case. Each
        /// needs the two words separated by exactly one space, as written.
        /// </summary>
        private bool checkBatchClash(String strSql)
        {
            //创建存储过程,规则,默认,创建函数,视图,获取执行计划或查询分析只能单独执行,其它的可以批处理
            String[] sArrClash = { "Create Procedure", "Create Trigger", "Create Default", "Create Rule", "Create View", "Set Showplan_Text", "Set Showplan_All" };
            foreach (String sclash in sArrClash)
            {
                if (Regex.IsMatch(strSql, sclash, RegexOptions.IgnoreCase))
                {
                    return true;
                }
            }
            return false;
        }


        /// <summary>
        /// 读取已保存的Sql文本
        /// </summary>
        /// <returns>返回读取到的Sql文本</returns>
        public string getSqlString()
        {
            // Entries are joined in order, each followed by "\r\n". This is read under the read
            // lock, so it does not block other readers.
            StringBuilder sbResult = new StringBuilder();
            mSqlListRWLock.EnterReadLock();
            try
            {
                foreach (String selectValue in mySqlList)
                {
                    sbResult.Append(selectValue).Append("\r\n");
                }
                return sbResult.ToString();
            }
            finally
            {
                mSqlListRWLock.ExitReadLock();
            }
        }

        /// <summary>
        /// 添加查询排序内容的公共方法
        /// 如果已存在相同的字段排序则保持原有排序方式
        /// </summary>
        public void addOrderInternal(String field, bool isAsc, Byte pIndex = 0)
        {
            // The field name passes through filterParameterSQL, which trims spaces and doubles
            // quotes, so lookups compare the cleaned name.
            var tName = filterParameterSQL(field);
            var tOrder = myOrderList.Find(p => p.Name == tName);
            // An existing entry for the field keeps its direction and index. This variant only
            // adds missing fields, which createPageSelect uses when filling in key fields.
            if (tOrder == null)
            {
                tOrder = new OrderParameter(this);
                tOrder.Name = tName;
                tOrder.Asc = isAsc;
                tOrder.mIndex = pIndex;
                myOrderList.Add(tOrder);
            }
            // The list is re-sorted after every change, relying on OrderParameter's own
            // comparison, presumably using mIndex.
            myOrderList.Sort();
        }

        /// <summary>
        /// 添加查询排序内容的公共方法
        /// 如果以存在相同的字段排序则会使用新的排序方式覆盖
        /// </summary>
        public void addOrder(String field, bool isAsc = true, Byte pIndex = 0)
        {
            var tName = filterParameterSQL(field);
            var tOrder = myOrderList.Find(p => p.Name == tName);
            // Unlike addOrderInternal, a repeated field takes the new direction, but it keeps its
            // original mIndex.
            if (tOrder != null) tOrder.Asc = isAsc;
            else
            {
                tOrder = new OrderParameter(this);
                tOrder.Name = tName;
                tOrder.Asc = isAsc;
                tOrder.mIndex = pIndex;
                myOrderList.Add(tOrder);
            }
            myOrderList.Sort();
        }

        private bool existSelect(String pFieldName)
        {
            return mySelectDict.ContainsKey(pFieldName);
        }

        /// <summary>
        /// 创建Order语句
        /// </summary>
        /// <returns>返回生成的Select语句</returns>
        protected string createOrder()
        {
            // No order entries means no ORDER BY at all. Every entry but the last is followed by a
            // comma.
            if (myOrderList.Count == 0) return string.Empty;
            StringBuilder sbOrder = new StringBuilder(" ORDER BY ");
            OrderParameter tOrder;
            for (int i = 0; i < myOrderList.Count - 1; i++)
            {
                tOrder = myOrderList[i];
                sbOrder.Append(tOrder.getName(false, false)).Append(tOrder.ascString()).Append(",");
            }
            tOrder = myOrderList[myOrderList.Count - 1];
            sbOrder.Append(tOrder.getName(false, false)).Append(tOrder.ascString()).Append(" ");
            return sbOrder.ToString();
        }

        /// <summary>
        /// 创建反向Order语句
        /// </summary>
        /// <returns>返回生成的Select语句</returns>
        protected string createReverseOrder()
        {
            // Same fields with each direction flipped. createPageSelect uses this for its middle
            // query, to take rows from the end of the inner TOP set.
            if (myOrderList.Count == 0) return string.Empty;
            StringBuilder sbOrder = new StringBuilder(" ORDER BY ");
            OrderParameter tOrder;
            for (int i = 0; i < myOrderList.Count - 1; i++)
            {
                tOrder = myOrderList[i];
                sbOrder.Append(tOrder.getName(false, false)).Append(tOrder.getAscString(!tOrder.Asc)).Append(",");
            }
            tOrder = myOrderList[myOrderList.Count - 1];
            sbOrder.Append(tOrder.getName(false, false)).Append(tOrder.getAscString(!tOrder.Asc)).Append(" ");
            return sbOrder.ToString();
        }

        /// <summary>
        /// 添加分组的方法
        /// </summary>
        /// <param name="pField">需要分组的字段</param>
        public bool addGroup(String field)
        {
            // The entry is built before the duplicate check. A name already in the list is not
            // added again, and the call returns false.
            ParameterBase ncp = new ParameterBase(this);
            ncp.Name = field;
            if (!hasGroup(field))
            {
                myGroupList.Add(ncp);
                return true;
            }
            return false;
        }
        //检查groups是否含有groupName
        protected bool hasGroup(String groupName)
        {
            if (myGroupList.Count > 0)
            {
                foreach (ParameterBase group in myGroupList)
                {
                    // Names are compared with String.CompareTo, so the match follows the culture
                    // comparison rules rather than ignoring case.
                    if (groupName.CompareTo(group.Name) == 0)
                        return true;
                }
            }
            return false;
        }

        #region 添加带参数的方法

        public void addParameterString(string fieldName, string objValue, int nLength, bool bNeed, String sMsg)
        {
            // A null string throws when required. Otherwise it becomes empty, so an empty string
            // is stored instead of NULL.
            if (objValue == null)
            {
                if (bNeed)
                {
                    throw new Exception("addParameterString方法参数字段" + sMsg + "不能为空");
                }
                else
                {
                    objValue = string.Empty;
                }
            }
            addParameter(fieldName, objValue, nLength, bNeed, sMsg, EMParameterType.normal);
        }

        /// <summary>
        /// 添加对象类型的方法
        /// </summary>
        /// <param name="fieldName">参数名称</param>
        /// <param name="objValue">参数值</param>
        /// <param name="bNeed">是否为必须时,则检查其参变量错为空或零与null</param>
        /// <param name="sMsg">参数的提示信息</param>
        public void addParameterObject(string fieldName, object objValue, bool bNeed, String sMsg = "")
        {
            // Length 0 means no truncation. Type-specific checks still happen in
            // addParameter(ValueParameter).
            addParameter(fieldName, objValue, 0, bNeed, sMsg, EMParameterType.normal);
        }

        /// <summary>
        /// 添加整型的方法
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        /// <param name="msg"></param>
        public void addParameterNumber(string fieldName, object objValue, String msg = "")
        {
            // null becomes 0 and an enum becomes its Int32 value. A value that
            // DataTypeCheck.IsNumeric rejects is kept only if CheckAgent.isFloatString accepts its
            // text; otherwise it becomes 0. A kept text value is then handled as a string and
            // written quoted.
            if (objValue == null)
            {
                objValue = 0;
            }
            else if (DataTypeCheck.isEnum(objValue))
            {
                objValue = Convert.ToInt32(objValue);
            }
            else if (!DataTypeCheck.IsNumeric(objValue))
            {
                String tValue = objValue.ToString();
                if (!CheckAgent.isFloatString(tValue))
                {
                    objValue = 0;
                }
            }
            addParameter(fieldName, objValue, 0, false, msg, EMParameterType.normal);
        }

        public void addParameterBool(string fieldName, bool objValue, String msg)
        {
            addParameter(fieldName, objValue, 0, false, msg, EMParameterType.normal);
        }
        /// <summary>
        /// 添加时间的方法
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        /// <param name="msg"></param>
        public void addParameterDateTime(string fieldName, DateTime objValue, String msg)
        {
            // Only years 1801 to 2999 are accepted. Anything outside throws before the parameter
            // is added.
            if (objValue.Year <= 1800 || objValue.Year >= 3000)
            {
                throw new Exception("addParameterDateTime的日期参数不能超过范围");
            }
            addParameter(fieldName, objValue, 0, false, msg, EMParameterType.normal);
        }

        /// <summary>
        /// 添加数据库函数的方法
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        /// <param name="sMsg"></param>
        public void addParameterDB(string fieldName, object objValue, String sMsg)
        {
            // DBFunction values are written into SQL exactly as given, with no quoting or
            // escaping.
            addParameter(fieldName, objValue, 0, false, sMsg, EMParameterType.DBFunction);
        }

        /// <summary>
        /// 添加数据库函数的方法
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="eFunction"></param>
        /// <param name="sMsg"></param>
        public void addParameterDB(string fieldName, DatabaseFunction eFunction, String sMsg)
        {
            // The enum is turned into that database type's function text, based on the agent's
            // _DbType.
            var tDbFunction = DBAgentAssistant.getDatabaseFunction(eFunction, _DbType);
            addParameter(fieldName, tDbFunction, 0, false, sMsg, EMParameterType.DBFunction);
        }

        /// <summary>
        /// 添加记录的方法
        /// </summary>
        /// <param name="strName">参数的名字</param>
        /// <param name="objValue">参数的值</param>
        /// <param name="nLength">参数预计的长度</param>
        /// bNeed：是否为必须数据
        /// sMsg：参数的提示信息
        public void addParameter(string strName, object objValue, int nLength, bool bNeed, String sMsg)
        {
            addParameter(strName, objValue, nLength, bNeed, sMsg, EMParameterType.normal);
        }

        /// <summary>
        /// 添加一个字段到Dictionary container中
        /// </summary>
        /// <param name="ncp"></param>
        internal void addValueParamterWithInternal(String strName, object objValue, Type pValueType, DBFieldAttribute pFieldInfo, EMParameterType pParaType = EMParameterType.normal)
        {
            // Length, required flag, message and filter switch all come from the field's
            // DBFieldAttribute. A missing length means no truncation.
            var tNCP = new ValueParameter(this);
            tNCP.Name = strName;
            tNCP.mValue = objValue;
            tNCP.Length = pFieldInfo.mLength.GetValueOrDefault(0);
            tNCP.Need = pFieldInfo.mIsNeed;
            tNCP.Message = pFieldInfo.mInfo;
            tNCP.mNotFilter = pFieldInfo.mNotCharFilter;
            // mFieldInfo is kept here. createUpdate reads its mAllowNull to decide whether a null
            // value becomes "= NULL".
            tNCP.mValueType = pValueType;
            tNCP.mFieldInfo = pFieldInfo;
            //特殊字段
            tNCP.Type = pParaType;
            addParameter(tNCP);
        }

        /// <summary>
        /// 添加一个字段到Dictionary container中(DbType)
        /// </summary>
        /// <param name="ncp"></param>
        public void addParameter(string strName, object objValue, int nLength, bool bNeed, string sMsg, EMParameterType eType)
        {
            var tNCP = new ValueParameter(this);
            tNCP.Name = strName;
            tNCP.mValue = objValue;
            tNCP.Length = nLength;
            tNCP.Need = bNeed;
            tNCP.Message = sMsg;
            //特殊字段
            tNCP.Type = eType;
            addParameter(tNCP);
        }

        #endregion

        /// <summary>
        /// 将数组转换Select语句最终样式
        /// </summary>
        /// <param name="NameList"></param>
        public void addSelects(String[] NameList)
        {
            foreach (String name in NameList)
            {
                addSelect(name);
            }
        }

        /// <summary>
        /// 添加select的内容
        /// </summary>
        /// <param name="fieldNames">以","隔开的字段名</param>
        public void addSelects(String fieldNames)
        {
            // Empty pieces are dropped but pieces are not trimmed. For example, "a, b" adds "a"
            // and " b".
            String[] names = fieldNames.Split(",".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
            addSelects(names);
        }

        /// <summary>
        /// 添加select的内容
        /// </summary>
        /// <param name="field">只包括字段名,不带有别名等其它功能</param>
        public void addSelect(String field)
        {
            SelectParameter sp = new SelectParameter(this);
            sp.Name = field;
            addSelect(sp);
        }
        private void addSelect(SelectParameter pSelect)
        {
            // parameterIndex records the field's position in selection order, which getSelectIndex
            // returns. Dictionary.Add throws on a repeated name.
            pSelect.parameterIndex = mySelectDict.Count;
            mySelectDict.Add(pSelect.Name, pSelect);
        }

        /// <summary>
        ///<summary >在以上语句中添加别名
        /// <example >
        /// <code>
        /// SELECT 字段名称 as alias
        /// </code>
        /// </example>
        /// </summary>
        /// <param name="field">字段名</param>
        /// <param name="alias">别名</param>
        public void addSelectAlias(String field, String alias)
        {
            // The field and alias pass into the SELECT list through createSelectField.
            SelectParameter sp = new SelectParameter(this);
            sp.Name = field;
            sp.alias = alias;
            addSelect(sp);
        }

        /// <summary>
        /// 添加布尔代码 转换文字
        /// </summary>
        /// <param name="field">字段名称</param>
        /// <param name="trueString">为真显示</param>
        /// <param name="falseString">为假显示</param>
		/// <param name="alias">别名</param>
        public void addSelectForBool(string field, string trueString, string falseString, string alias)
        {
            // Builds a CASE expression as the field name: "case field when 1 then 'T' else 'F'
            // end". Quotes in both texts are doubled, and a null text becomes an empty string.
            SelectParameter sp = new SelectParameter(this);
            StringBuilder caseStr = new StringBuilder();
            caseStr.Append(" case ").Append(field).AppendLine();
            caseStr.Append(" when ").Append("1").AppendLine();
            caseStr.Append(" then '").Append((trueString ?? String.Empty).Replace("'", "''")).AppendLine("'");
            caseStr.Append(" else '").Append((falseString ?? String.Empty).Replace("'", "''")).AppendLine("'");
            caseStr.Append(" end ").AppendLine();
            sp.Name = caseStr.ToString();
            sp.alias = alias;
            addSelect(sp);
        }

        /// <summary>
        /// 添加代码 转换文字
        /// </summary>
        /// <param name="field">字段</param>
        /// <param name="htKeyValue"></param>
        /// <param name="alias"></param>
        public void addSelectCase(string field, Dictionary<object, String> htKeyValue, string alias)
        {
            // Each key is written by type: strings and Guids quoted with doubled quotes, numbers
            // as is, enums and bools as Int32. Labels are always quoted. There is no ELSE, so
            // unmatched values give NULL.
            SelectParameter sp = new SelectParameter(this);
            StringBuilder caseStr = new StringBuilder();

            caseStr.Append(" case ").Append(field).AppendLine();
            foreach (KeyValuePair<object, String> kvp in htKeyValue)
            {
                caseStr.Append(" when ");
                if (DataTypeCheck.IsString(kvp.Key) || kvp.Key is Guid)
                    caseStr.Append("'").Append(kvp.Key.ToString().Replace("'", "''")).Append("'").AppendLine();
                else if (DataTypeCheck.IsNumeric(kvp.Key))
                    caseStr.Append(kvp.Key).AppendLine();
                else if (DataTypeCheck.isEnum(kvp.Key) || DataTypeCheck.isBool(kvp.Key))
                    caseStr.Append(Convert.ToInt32(kvp.Key)).AppendLine();

                caseStr.Append(" then '").Append((kvp.Value ?? String.Empty).Replace("'", "''")).AppendLine("'");
            }
            caseStr.Append(" end ").AppendLine();
            sp.Name = caseStr.ToString();
            sp.alias = alias;
            addSelect(sp);
        }
        /// <summary>
        /// The name becomes " field= ( sqlString)", which uses the column-name = expression SELECT
        /// form. The SQL text is inserted unchanged.
        /// </summary>
        public void addSelectGetName(string field, string sqlString)
        {
            //用于一些特殊数据库,如将通过substing函数将id解析成名称,以Select File1 = (Substing...)这样的方式实现
            SelectParameter tSP = new SelectParameter(this);
            StringBuilder tName = new StringBuilder();
            tName.Append(" ").Append(field).Append("=");
            tName.Append(" ( ").Append(sqlString).Append(")");
            tName.AppendLine();
            tSP.Name = tName.ToString();
            addSelect(tSP);
        }

        /// <summary>
        /// 标识一个查询字段为对象字段
        /// </summary>
        /// <param name="fieldName"></param>
        public void addKeySelect(String fieldName)
        {
            // The Key flag lets createPageSelect order by this field when no explicit order
            // exists.
            SelectParameter selectField = new SelectParameter(this);
            selectField.Name = fieldName;
            selectField.Key = true;
            addSelect(selectField);
        }
        /// <summary>
        /// 标识一个列为对象字段
        /// </summary>
        /// <param name="fieldName"></param>
        public void addKeyField(String fieldName)
        {
            // Key fields are stored apart from the SELECT list and are used only for createFrom's
            // join condition. parameterIndex here takes the select list's count.
            SelectParameter selectField = new SelectParameter(this);
            selectField.Name = fieldName;
            selectField.Key = true;
            selectField.parameterIndex = mySelectDict.Count;
            myKeyField.Add(selectField.Name, selectField);
        }

        /// <summary>
        ///<summary >在以上语句中添加自动增加字段
        /// <example >
        /// <code>
        /// SELECT 计数 as identity
        /// </code>
        /// </example>
        /// </summary>
        /// <param name="field">字段名</param>
        public void addSelectAutoID(String fieldName)
        {
            // mAutoID marks the field for SelectParameter's own rendering.
            SelectParameter sp = new SelectParameter(this);
            sp.Name = fieldName;
            sp.mAutoID = true;
            addSelect(sp);
        }

        /// <summary>
        /// 为特定的参数添加添加记录
        /// 在数据库访问类创建动态Sql语句时请避免直接访问这个方法,使用addparameter的其它变种方法
        /// </summary>
        /// <param name="sp1"></param>
        protected void addParameter(ValueParameter sp1)
        {
            // The index is assigned before the duplicate check. hasParameter relies on
            // ValueParameter's equality, and a skipped duplicate adds nothing.
            sp1.parameterIndex = myParameterList.Count;
            if (hasParameter(sp1))
            {
                return;
            }

            // A null name throws, with the message used to identify the parameter.
            if (sp1.Name == null)
            {
                info = String.Format("{0} 的命字不能为Null字段", sp1.Message);
                throw new DBProxyException(info);
            }

            // With no message, the field name serves as the message in later validation errors.
            if (String.IsNullOrEmpty(sp1.Message))
            {
                sp1.Message = sp1.Name;
            }

            // Function parameters skip every check and escape, and go in as raw text.
            if (sp1.Type == EMParameterType.DBFunction)
            {
                myParameterList.Add(sp1.Name, sp1);
                return;
            }

            // Checks for string values run in this order: required, then length, then escape.
            if (DataTypeCheck.IsString(sp1.mValue))
            {
                if (sp1.Need)
                {
                    if (DataTypeCheck.IsNull(sp1.mValue))
                    {
                        info = String.Format("字段:{0} 为必填字段不能为Null!", sp1.Message);
                        throw new DBProxyException(info);
                    }
                    if (sp1.mValue.ToString().Trim().Length == 0)
                    {
                        info = String.Format("字段:{0} 为必填字段不能为空!", sp1.Message);
                        throw new DBProxyException(info);
                    }
                }

                // Length is checked on the raw text, before quotes are doubled. For example,
                // Length 5 with "abcdefg" stores "abcde" and sets info, without throwing.
                if (sp1.Length > 0 && sp1.Length < sp1.mValue.ToString().Length)
                {
                    info = String.Format("字段:{0} 的长度超过限定长度!", sp1.Message);
                    sp1.mValue = sp1.mValue.ToString().Substring(0, sp1.Length);
                }

                // Unless mNotFilter is set, the value goes through filterParameterSQL. That trims
                // edge spaces and doubles quotes: "  O'Neil " becomes "O''Neil".
                if (!DataTypeCheck.isAnyNull(sp1.mValue))
                {
                    if (!sp1.mNotFilter)
                        sp1.mValue = str2Sql(Convert.ToString(sp1.mValue));
                }
            }
            else if (sp1.mValue is Guid)
            {
                // For a required Guid, Guid.Empty counts as missing.
                if (sp1.Need)
                {
                    if (((Guid)sp1.mValue) == Guid.Empty)
                    {
                        info = String.Format("字段:{0} 为必填字段不能为Null或空值!", sp1.Message);
                        throw new DBProxyException(info);
                    }
                }
            }
            // Dictionary.Add throws if another parameter with the same name is already present.
            myParameterList.Add(sp1.Name, sp1);
        }

        /// <summary>
        /// 检查是否已添加相同的查询参数
        /// </summary>
        /// <param name="sp1"></param>
        /// <returns></returns>
        protected bool hasParameter(ValueParameter sp1)
        {
            // ContainsValue compares with ValueParameter's Equals, so which entries count as
            // duplicates depends on that class.
            return myParameterList.ContainsValue(sp1);
        }

        /// <summary>
        /// 为DataBase提供条件逻辑
        /// 是否将条件语句以论理论与的方式连接
        /// </summary>
        /// <param name="fieldName">字段名</param>
        /// <param name="objValue">参数</param>
        /// <param name="compareType">比较方式</param>
        /// <param name="logicType">逻辑连接方式</param>
        /// <param name="strMsg">提示信息</param>
        [Obsolete("此方法已过时,请使用addConditionB2")]
        public bool addConditionB(string fieldName, object objValue, CompareType compareType = CompareType.Equal, LogicType logicType = LogicType.And, string strMsg = "")
        {
            // Kept for callers that pass the value before the compare type. It builds the same
            // condition as addConditionB2.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = fieldName;
            ncp.mValue1 = objValue;
            ncp.Compare = compareType;
            ncp.Logic = setDefaultLogicType(logicType);
            ncp.Message = strMsg;
            //add且采用单参数形式
            ncp.mConditionType = ConditionParameterType.Condition;
            return addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供条件逻辑
        /// 是否将条件语句以论理论与的方式连接
        /// </summary>
        /// <param name="fieldName">字段名</param>
        /// <param name="objValue">参数</param>
        /// <param name="compareType">比较方式</param>
        /// <param name="logicType">逻辑连接方式</param>
        /// <param name="strMsg">提示信息</param>
        public bool addConditionB2(string fieldName, CompareType compareType, object objValue, LogicType logicType = LogicType.And, string strMsg = "")
        {
            // The requested logic is used only when a plain condition precedes this one. After a
            // bracket or an explicit logic entry, or at the start, none is used.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = fieldName;
            ncp.mValue1 = objValue;
            ncp.Compare = compareType;
            ncp.Logic = setDefaultLogicType(logicType);
            ncp.Message = strMsg;
            //add且采用单参数形式
            ncp.mConditionType = ConditionParameterType.Condition;
            return addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供条件逻辑
        /// 默认和其它条件用and连接
        /// </summary>
        /// <param name="fieldName">字段名</param>
        /// <param name="objValue">参数</param>
        /// <param name="compareType">比较方式</param>
        /// <param name="strMsg">提示信息</param>
        [Obsolete("此方法已过时,请使用addCondition2")]
        public bool addCondition(string fieldName, object objValue, CompareType compareType, string strMsg = "")
        {
            // Only reorders the arguments for addCondition2.
            return addCondition2(fieldName, compareType, objValue, strMsg);
        }

        /// <summary>
        /// 为DataBase提供条件逻辑
        /// 默认和其它条件用and连接
        /// </summary>
        /// <param name="fieldName">字段名</param>
        /// <param name="objValue">参数</param>
        /// <param name="compareType">比较方式</param>
        /// <param name="strMsg">提示信息</param>
        public bool addCondition2(string fieldName, CompareType compareType, object objValue, string strMsg = "")
        {
            // Always AND with the previous condition, subject to setDefaultLogicType.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = fieldName;
            ncp.mValue1 = objValue;
            ncp.Compare = compareType;
            ncp.Logic = setDefaultLogicType(LogicType.And);
            ncp.Message = strMsg;
            ncp.mConditionType = ConditionParameterType.Condition;
            return addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供数据库的条件逻辑
        /// 默认和其它条件用and连接
        /// </summary>
        /// <param name="strName">字段名</param>
        /// <param name="objValue">参数</param>
        /// <param name="compare">比较方式</param>
        /// <param name="strMsg">提示信息</param>
        [Obsolete("此方法已过时,请使用addDBCondition2")]
        public bool addDBCondition(string strName, object objValue, CompareType compare, String strMsg)
        {
            // The value is treated as SQL text. It is not escaped, and createWhere writes string
            // values in parentheses, not quotes.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = strName;
            ncp.Compare = compare;
            ncp.mValue1 = objValue;
            ncp.Logic = setDefaultLogicType(LogicType.And);
            ncp.mConditionType = ConditionParameterType.DBFunction;
            ncp.Message = strMsg;
            return addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供数据库的条件逻辑
        /// </summary>
        /// <param name="strName">字段名</param>
        /// <param name="objValue">参数</param>
        /// <param name="compare">比较方式</param>
        /// <param name="strMsg">提示信息</param>
        public bool addDBCondition2(string strName, CompareType compare, object objValue, String strMsg = "")
        {
            // Use this for expressions such as column or function comparisons. Any literals inside
            // the value must already be escaped by the caller.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = strName;
            ncp.Compare = compare;
            ncp.mValue1 = objValue;
            ncp.Logic = setDefaultLogicType(LogicType.And);
            ncp.mConditionType = ConditionParameterType.DBFunction;
            ncp.Message = strMsg;
            return addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供区间的条件逻辑
        /// </summary>
        /// <param name="pName">字段名</param>
        /// <param name="pbeginValue">起始值</param>
        /// <param name="pEndValue">结束值</param>
        /// <param name="pNot">是否不在区间内</param>
        /// <param name="pLogic">逻辑连接方式</param>
        [Obsolete("Please use addBetweenCondition3 or addNotBetweenCondition3 ")]
        public void addBetweenCondition(string pName, object pbeginValue, object pEndValue, Boolean pNot, LogicType pLogic)
        {
            // pNot chooses NOT BETWEEN. The bounds are rendered by createBetweenWhere according to
            // their types.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pbeginValue;
            ncp.mValue2 = pEndValue;
            ncp.Logic = setDefaultLogicType(pLogic);
            ncp.mConditionType = ConditionParameterType.Condition;
            if (pNot)
            {
                ncp.Compare = CompareType.NotBetween;
            }
            else
            {
                ncp.Compare = CompareType.Between;
            }
            addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供区间的条件逻辑
        /// </summary>
        /// <param name="pName">字段名</param>
        /// <param name="pbeginValue">起始值</param>
        /// <param name="pEndValue">结束值</param>
        /// <param name="pLogic">逻辑连接方式</param>
        /// <param name="pConditionType">条件类型</param>
        [Obsolete("Please use addBetweenCondition3")]
        public void addBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic, ConditionParameterType pConditionType)
        {
            // pConditionType also allows dpDateWholeDay, which makes createBetweenWhere match
            // whole days.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pbeginValue;
            ncp.mValue2 = pEndValue;
            ncp.Logic = setDefaultLogicType(pLogic);
            ncp.mConditionType = pConditionType;
            ncp.Compare = CompareType.Between;
            addConditionBase(ncp);
        }
        /// <summary>
        /// 为DataBase提供不在区间的条件逻辑
        /// </summary>
        /// <param name="pName">字段名</param>
        /// <param name="pbeginValue">起始值</param>
        /// <param name="pEndValue">结束值</param>
        /// <param name="pLogic">逻辑连接方式</param>
        /// <param name="pConditionType">条件类型</param>
        [Obsolete("Please use addNotBetweenCondition3 ")]
        public void addNotBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic, ConditionParameterType pConditionType)
        {
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pbeginValue;
            ncp.mValue2 = pEndValue;
            ncp.Logic = pLogic;
            ncp.mConditionType = pConditionType;
            ncp.Compare = CompareType.NotBetween;
            addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供区间的条件逻辑
        /// 默认和其它条件用and连接
        /// </summary>
        /// <param name="pName">字段名</param>
        /// <param name="pbeginValue">起始值</param>
        /// <param name="pEndValue">结束值</param>
        /// <param name="pConditionType">条件类型</param>
        [Obsolete("Please use addBetweenCondition3")]
        public void addBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, ConditionParameterType pConditionType)
        {
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pbeginValue;
            ncp.mValue2 = pEndValue;
            ncp.mConditionType = pConditionType;
            ncp.Logic = setDefaultLogicType(LogicType.And);
            ncp.Compare = CompareType.Between;
            addConditionBase(ncp);
        }
        /// <summary>
        /// 为DataBase提供不在区间的条件逻辑
        /// </summary>
        /// <param name="pName">字段名</param>
        /// <param name="pbeginValue">起始值</param>
        /// <param name="pEndValue">结束值</param>
        /// <param name="pConditionType">条件类型</param>
        [Obsolete("Please use addNotBetweenCondition3 ")]
        public void addNotBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, ConditionParameterType pConditionType)
        {
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pbeginValue;
            ncp.mValue2 = pEndValue;
            ncp.mConditionType = pConditionType;
            ncp.Compare = CompareType.NotBetween;
            addConditionBase(ncp);
        }

        /// <summary>
        /// 为DataBase提供区间的条件逻辑
        /// </summary>
        /// <param name="pName">字段名</param>
        /// <param name="pbeginValue">起始值</param>
        /// <param name="pEndValue">结束值</param>
        /// <param name="pLogic">逻辑连接方式</param>
        /// <param name="pDBFunction">是否为数据库函数</param>
        public void addBetweenCondition3(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic = LogicType.And, Boolean pDBFunction = false)
        {
            // pDBFunction passes both bounds as SQL text without quoting or escaping.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pbeginValue;
            ncp.mValue2 = pEndValue;
            ncp.Logic = setDefaultLogicType(pLogic);
            ncp.mConditionType = pDBFunction ? ConditionParameterType.DBFunction : ConditionParameterType.Condition;
            ncp.Compare = CompareType.Between;
            addConditionBase(ncp);
        }
        /// <summary>
        /// 为DataBase提供不在区间的条件逻辑
        /// </summary>
        /// <param name="pName">字段名</param>
        /// <param name="pbeginValue">起始值</param>
        /// <param name="pEndValue">结束值</param>
        /// <param name="pLogic">逻辑连接方式</param>
        /// <param name="pDBFunction">是否为数据库函数</param>
        public void addNotBetweenCondition3(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic = LogicType.And, Boolean pDBFunction = false)
        {
            // Same as addBetweenCondition3 with the comparison negated.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pbeginValue;
            ncp.mValue2 = pEndValue;
            ncp.Logic = setDefaultLogicType(pLogic);
            ncp.mConditionType = pDBFunction ? ConditionParameterType.DBFunction : ConditionParameterType.Condition;
            ncp.Compare = CompareType.NotBetween;
            addConditionBase(ncp);
        }

        /// <summary>
        /// 为并不是mod计算机语言,而是赠加主键的分区规划设立的方法
        /// 绝大多数情况下使用addDBConditon也可以解决大部分问题
        /// </summary>
        /// <param name="pName"></param>
        /// <param name="pModValue"></param>
        /// <param name="pRemainderValue"></param>
        /// <param name="pLogic"></param>
        /// <param name="pMessage"></param>
        public void addModCondition(String pName, int pModValue, int pRemainderValue, LogicType pLogic = LogicType.And, String pMessage = "")
        {
            // mValue1 is the divisor and mValue2 the remainder, both written as Int32 by
            // createWhere. For example, divisor 4 and remainder 1 selects rows whose field leaves
            // remainder 1.
            ConditionParameter ncp = new ConditionParameter(this);
            ncp.Name = pName;
            ncp.mValue1 = pModValue;
            ncp.mValue2 = pRemainderValue;
            ncp.Logic = setDefaultLogicType(pLogic);
            ncp.mConditionType = ConditionParameterType.Condition;
            ncp.Compare = CompareType.Mod;
            ncp.Message = pMessage;
            addConditionBase(ncp);
        }

        /// <summary>
        /// 初始化条件时使用默认的逻辑类型
        /// </summary>
        /// <returns></returns>
        private LogicType setDefaultLogicType(LogicType pSet)
        {
            // The first condition, or one right after a bracket or explicit logic entry, gets no
            // connector. For example, "(", A, B gives "( A AND B".
            if (myConditionList != null && myConditionList.Count > 0)
            {
                var tConditionBase = myConditionList[myConditionList.Count - 1];
                if (tConditionBase.mConditionType == ConditionParameterType.Logic || tConditionBase.mConditionType == ConditionParameterType.Bracket) return LogicType.none;
                return pSet;
            }
            return LogicType.none;
        }

        /// <summary>
        /// 添加条件到条件列表中
        /// </summary>
        /// <param name="sp1"></param>
        protected bool addConditionBase(ConditionParameter sp1)
        {
            //使用条件的目的是用于确定唯一匹配一条数据
            //如果没有键字段的验证机制,那么非并发访问的情况下根据任意条件都很有可能匹配多条数据
            sp1.parameterIndex = myConditionList.Count;
            // A duplicate, meaning the same name, first value and compare type, is skipped and
            // returns false. The duplicate check runs before the value is escaped.
            if (!hasCondition(sp1))
            {
                if (sp1.Name == null)
                {
                    info = string.Format("条件字段{0}的命字不能为Null", sp1.Message);
                    throw new DBProxyException(info);
                }
                // Function conditions keep their text raw. Plain string values are escaped here,
                // once, when they are added.
                if (sp1.mConditionType != ConditionParameterType.DBFunction)
                {
                    // The [%] escapes are for LIKE only; other comparisons just double the quotes.
                    if (DataTypeCheck.IsString(sp1.mValue1))
                    {
                        // Only LIKE gets the bracket escapes for wildcards, so a pattern written
                        // by the caller is matched literally. Other comparisons only double
                        // quotes.
                        sp1.mValue1 = sp1.Compare == CompareType.Like ? filterConditionSQL(sp1.mValue1.ToString()) : sp1.mValue1.ToString().Replace("'", "''");
                    }
                    // The second value is escaped only when it is a non-empty string. Between
                    // bounds of other types pass through unchanged.
                    if (DataTypeCheck.IsString(sp1.mValue2) && !String.IsNullOrEmpty(Convert.ToString(sp1.mValue2)))
                    {
                        sp1.mValue2 = sp1.Compare == CompareType.Like ? filterConditionSQL(sp1.mValue2.ToString()) : sp1.mValue2.ToString().Replace("'", "''");
                    }
                }
                myConditionList.Add(sp1);
                return true;
            }
            return false;
        }

        /// <summary>
        /// 检查是否已添加相同的查询参数
        /// </summary>
        /// <param name="sp1"></param>
        /// <returns></returns>
        protected bool hasCondition(ConditionParameter sp1)
        {
            //可以通过"1"=2 来实现括号逻辑
            if (sp1 != null)
            {
                foreach (ConditionParameter dstr in myConditionList)
                {
                    // Entries match on Name, on mValue1 through object.Equals, and on Compare.
                    // mValue2 and Logic are ignored.
                    if (dstr.Name.CompareTo(sp1.Name) == 0 && object.Equals(dstr.mValue1, sp1.mValue1) && dstr.Compare == sp1.Compare)
                        return true;
                }
            }
            return false;
        }

        /// <summary>
        /// 添加括弧起始
        /// </summary>
        public void beginBracket()
        {
            // Brackets are added without a duplicate check, because identical markers are
            // expected.
            var tBracket = new ConditionParameter(this);
            tBracket.mConditionType = ConditionParameterType.Bracket;
            tBracket.BeginBracket = true;
            myConditionList.Add(tBracket);
        }

        /// <summary>
        /// 添加括弧结束
        /// </summary>
        public void endBracket()
        {
            var tBracket = new ConditionParameter(this);
            tBracket.mConditionType = ConditionParameterType.Bracket;
            tBracket.EndBracket = true;
            myConditionList.Add(tBracket);
        }

        /// <summary>
        /// 添加and or
        /// </summary>
        /// <param name="logicType"></param>
        public void addLogic(LogicType logicType)
        {
            //至少有两个条件
            if (myConditionList.Count == 0)
            {
                // A connector is added only when some entry precedes it. createWhere writes it
                // between its neighbours.
                return;
            }
            var tLogic = new ConditionParameter(this);
            tLogic.mConditionType = ConditionParameterType.Logic;
            tLogic.Logic = logicType;
            myConditionList.Add(tLogic);
        }

        #region 构造基本Sql语句

        /// <summary>
        /// 创建select的语句
        /// </summary>
        /// <returns>返回生成的Select语句</returns>
        private string createSelectField()
        {
            // With no select fields the list is "*". Otherwise each entry is rendered with its
            // alias prefix and alias.
            if (mySelectDict == null || mySelectDict.Count == 0) return " * ";

            var tSelect = new List<string>();
            foreach (SelectParameter selectParameter in mySelectDict.Values)
            {
                tSelect.Add(selectParameter.getName(false) + selectParameter.aliasPrefix + selectParameter.alias);
            }
            return " " + string.Join(",", tSelect.ToArray()) + " ";
        }

        /// <summary>
        /// 创建分页select语句
        /// </summary>
        /// <returns></returns>
        public string createPageSelect(string tableName)
        {
            //没有排序字段时,检查Key字段作为排序字段
            if (myOrderList == null || myOrderList.Count == 0)
            {
                // Paging needs a deterministic order. With none given, the key select fields are
                // used in ascending order. Without any, the call throws.
                foreach (var vSelect in mySelectDict.Values)
                {
                    if (vSelect.Key) addOrderInternal(vSelect.Name, true);
                }
                if (myOrderList == null || myOrderList.Count == 0)
                {
                    throw new DBProxyException("读取分页数据必须指定至少一个排序字段或关键字段");
                }
            }


            // Passing the already wrapped objectName is harmless, since packetObjec leaves
            // existing brackets in place.
            objectName = tableName;

            if (pageSize <= 0)
            {
                info = "每页行数不能小于等于0,请重新设置每页行数";
                throw new DBProxyException(info);
            }
            StringBuilder sbSelect = new StringBuilder();
            // Three nested queries do the paging. The inner query takes TOP (page end) rows in
            // order, the middle one takes the page's rows in reverse order, and the outer one
            // restores the order.
            sbSelect.Append("SELECT * FROM (").Append("SELECT TOP {1} * FROM (");
            sbSelect.Append("SELECT TOP {2} {0} FROM {3} {4} {5}   ");
            sbSelect.Append(createOrder());
            sbSelect.Append(") AS t1 ").Append(createReverseOrder());
            sbSelect.Append(") AS t2 ").Append(createOrder());

            string sp = createSelectField();
            string swhere = createWhere();
            string sg = createGroup();
            // With pageSize 10, pageNow 2 and 25 records, the inner query takes TOP 30 (25 rows
            // exist), the middle takes the last 5, and the outer sorts rows 21–25. recordCount
            // must be current for currentPageSize.
            return string.Format(sbSelect.ToString(), sp, currentPageSize, pageSize * (this.pageNow + 1), mJoinParent ? createFrom() : createFrom() + " AS t0", swhere, sg);
        }

        public void setSelectPrefix(string pPrefix)
        {
            // The prefix is written after SELECT in the next createSelect or createInsertSelect
            // and then cleared.
            _selectPrefix = pPrefix;
        }

        public void setSelectPrefix(EMSqlPrefix pPrefix)
        {
            // The enum member's name is used as the prefix text.
            _selectPrefix = pPrefix.ToString();
        }

        /// <summary>
        /// 依据当前对像的表格名,查询条件,查询字段集生成查询语句
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public string createSelect(string tableName)
        {
            objectName = tableName;
            return createSelect();
        }
        /// <summary>
        /// 依据当前对像的表格名,查询条件,查询字段集生成查询语句,未限制返回记录数时清除排序
        /// </summary>
        /// <returns></returns>
        public string createSelectForCondition()
        {
            // Without a row limit, ordering is not needed, so the order list is cleared. This also
            // affects later statements built by this agent.
            if (mTopAmount <= 0)
            {
                clearOrder();
            }
            return createSelect();
        }

        /// <summary>
        /// 依据当前对像的表格名,查询条件,查询字段集生成查询语句
        /// </summary>
        /// <returns></returns>
        public string createSelect()
        {
            // The statement is built as: SELECT, optional one-shot prefix, optional "top n",
            // fields, FROM (with any join), WHERE, GROUP BY, ORDER BY.
            StringBuilder sbSelect = new StringBuilder("SELECT");
            if (!string.IsNullOrEmpty(_selectPrefix))
            {
                sbSelect.Append(" ").Append(_selectPrefix).Append(" ");
                _selectPrefix = string.Empty;
            }
            int top = pageSize;
            if (top > 0)
                sbSelect.Append(" ").Append(" top ").Append(top);


            if (mySelectDict == null || mySelectDict.Count == 0)
            {
                sbSelect.Append(" * ");
                sbSelect.Append(" ").Append(" FROM ").Append(createFrom());
            }
            else
            {
                String sqlSelect = createSelectField();
                sbSelect.Append(sqlSelect).Append(" FROM ").Append(createFrom());
            }
            String tWhere = createWhere();
            // createWhere returns an empty string when there is nothing to filter, so no bare
            // WHERE is written.
            if (tWhere != null && tWhere.Length > 5)
                sbSelect.Append(tWhere);

            sbSelect.Append(" ").Append(createGroup()).Append(" ");
            sbSelect.Append(" ").Append(createOrder()).Append(" ");
            if (mDBType == SupportDb.mysql || mDBType == SupportDb.oracle)
            {
                sbSelect.Append(";");
            }
            return sbSelect.ToString();
        }

        public string createDelete(string tableName)
        {
            objectName = tableName;
            return createDelete();
        }

        /// <summary>
        /// 创建Delete语句
        /// </summary>
        internal String createDelete()
        {
            // With no conditions and an empty whereAppend there is no WHERE clause, and the
            // statement removes every row.
            if (string.IsNullOrEmpty(objectName))
            {
                throw new DBProxyException("请指定目标表格名称");
            }
            StringBuilder sbDelete = new StringBuilder(" DELETE FROM ");
            sbDelete.Append(" ").Append(objectName).Append(" ");
            sbDelete.Append(createWhere());
            if (mDBType == SupportDb.mysql || mDBType == SupportDb.oracle)
            {
                sbDelete.Append(";");
            }
            return sbDelete.ToString();
        }

        public String createDeleteSecondTable()
        {
            // Uses this agent's conditions against the second table, so the column names must
            // exist there.
            if (string.IsNullOrEmpty(mySecondObjectName))
            {
                throw new DBProxyException("请指定目标表格名称");
            }
            StringBuilder sbDelete = new StringBuilder(" DELETE FROM ");
            sbDelete.Append(" ").Append(mySecondObjectName).Append(" ");
            sbDelete.Append(createWhere());
            if (mDBType == SupportDb.mysql || mDBType == SupportDb.oracle)
            {
                sbDelete.Append(";");
            }
            return sbDelete.ToString();
        }

        /// <summary>
        /// 创建Truncate语句,参数中未指定表格时将使用属性中的表名
        /// </summary>
        public String createTruncateTable(String pTableName)
        {
            // An empty argument reuses the current objectName.
            if (!string.IsNullOrEmpty(pTableName))
            {
                objectName = pTableName;
            }
            StringBuilder sbDelTab = new StringBuilder("TRUNCATE TABLE ");
            sbDelTab.Append(objectName);
            if (mDBType == SupportDb.mysql || mDBType == SupportDb.oracle)
            {
                sbDelTab.Append(";");
            }
            return sbDelTab.ToString();
        }

        /// <summary>
        /// 创建更新语句
        /// 如果指定了使用第二表,则会使用
        /// </summary>
        public HandleResult<String> createUpdate(bool pSecondObject = false)
        {
            // Errors come back as a failed result with the message in mValue, not as an exception.
            // The calling wrappers turn them into DBProxyException.
            var tResult = new HandleResult<string>(EMHandleResult.handleFail, "");
            if (myParameterList.Count == 0)
            {
                tResult.mValue = "请添加修改字段以后再创建Sql语句";
                return tResult;
            }
            StringBuilder sbUpdate = new StringBuilder(" UPDATE ");
            if (pSecondObject)
            {
                sbUpdate.Append(mySecondObjectName).Append(" SET ");
            }
            else
            {
                sbUpdate.Append(objectName).Append(" SET ");
            }
            var tSetParam = new List<String>();
            String tValueString;
            foreach (ValueParameter nametype in myParameterList.Values)
            {
                // A null value fails if the field is required. Otherwise it becomes "= NULL" only
                // when the field allows null, and is left out of the SET list when it does not.
                if (DataTypeCheck.isAnyNull(nametype.mValue))
                {
                    if (nametype.Need)
                    {
                        tResult.mValue = string.Format("字段{0}不能为空", nametype.getName(false));
                        return tResult;
                    }
                    if (!nametype.mFieldInfo.mAllowNull)
                        //如果不为必填内容,又不能为空,直接忽略该字段
                        continue;
                    tSetParam.Add(nametype.getName(false) + "= NULL");
                    continue;
                }
                tValueString = String.Empty;
                switch (nametype.Type)
                {
                    // Function values are inserted as raw text, for example "Updated=getdate()"
                    // style assignments.
                    case EMParameterType.DBFunction:
                        tSetParam.Add(nametype.getName(false) + "=" + nametype.mValue.ToString());
                        break;
                    case EMParameterType.normal:
                        tValueString = nametype.getName(false);
                        // String values were escaped in addParameter, so they are only wrapped in
                        // quotes here.
                        if (DataTypeCheck.IsString(nametype.mValue) || nametype.mValue is Guid)
                        {
                            tValueString = tValueString + "='" + nametype.mValue.ToString() + "'";
                        }
                        else if (DataTypeCheck.IsNumeric(nametype.mValue))
                        {
                            if (DataTypeCheck.IsFloat(nametype.mValue))
                            {
                                double t = Convert.ToDouble(nametype.mValue);
                                // NaN and infinity have no SQL literal, so such a field is left
                                // out of the SET list.
                                if (Double.IsNaN(t) || Double.IsInfinity(t)) continue;
                            }
                            tValueString = tValueString + "=" + nametype.mValue.ToString();
                        }
                        else if (DataTypeCheck.isEnum(nametype.mValue))
                        {
                            tValueString = tValueString + "=" + Convert.ToInt32(nametype.mValue).ToString();
                        }
                        else if (DataTypeCheck.isDateTime(nametype.mValue))
                        {
                            // Date and time text comes from the subclass's getDateTimeFormatForDB,
                            // which supplies its own quoting.
                            tValueString = tValueString + "=" + getDateTimeFormatForDB(Convert.ToDateTime(nametype.mValue));
                        }
                        else if (DataTypeCheck.isBinary(nametype.mValue))
                        {
                            Byte[] tByte = null;
                            if (nametype.mValue is SqlBinary)
                            {
                                tByte = ((SqlBinary)nametype.mValue).Value;
                            }
                            else
                            {
                                tByte = (Byte[])nametype.mValue;
                            }
                            // Binary values become a hexadecimal literal prefixed with 0x.
                            String tBinary = "0x" + BinaryAccess.ToHexString(tByte);
                            tValueString = tValueString + "=" + tBinary ;
                        }
                        else if (DataTypeCheck.isBool(nametype.mValue))
                        {
                            // Booleans are written as 1 or 0.
                            int tValue = (Boolean)nametype.mValue ? 1 : 0;
                            tValueString = tValueString + "=" + tValue.ToString();
                        }
                        else
                        {
                            // Any other type stops the whole statement, rather than skipping the
                            // field.
                            tResult.mValue = "修改字段列表中有无法处理的类型字段";
                            return tResult;
                        }
                        tSetParam.Add(tValueString);
                        break;
                }
            }
            // If every field was skipped, for example as null or NaN, there is nothing to SET and
            // the call fails.
            if (tSetParam.Count <= 0)
            {
                tResult.mValue = "没有需要更新的字段!";
                return tResult;
            }
            sbUpdate.Append(string.Join(",", tSetParam.ToArray()));
            // The same conditions as SELECT and DELETE form the WHERE clause.
            sbUpdate.Append(" ").Append(createWhere());
            if (mDBType == SupportDb.mysql || mDBType == SupportDb.oracle)
            {
                sbUpdate.Append(";");
            }
            tResult.mResult = EMHandleResult.handleOK;
            tResult.mValue = sbUpdate.ToString();
            return tResult;
        }

        /// <summary>
        /// 指定表格生成新增SQL语句
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public string createInsert(string tableName)
        {
            objectName = tableName;
            return createInsert(false);
        }

        /// <summary>
        /// 创建新增SQL语句
        /// </summary>
        /// <returns></returns>
        internal string createInsert(bool pSecondObject = false)
        {
            // Empty parameter lists throw here, unlike createUpdate's failed result.
            if (myParameterList.Count == 0)
            {
                info = "请添加要增加的记录字段";
                throw new DBProxyException(info);
            }
            StringBuilder sbInsert = new StringBuilder(" INSERT INTO ");
            if (pSecondObject)
            {
                sbInsert.Append(mySecondObjectName).Append("(");
            }
            else
            {
                sbInsert.Append(objectName).Append("(");
            }
            StringBuilder sbValue = new StringBuilder(" VALUES(");
            //分隔参数名与参数,提高性能
            var tFieldNames = new List<string>();
            var tParamValue = new List<string>();
            StringBuilder sbOneValueName = new StringBuilder();
            StringBuilder sbOneParameterName = new StringBuilder();
            foreach (ValueParameter nametype in myParameterList.Values)
            {
                sbOneValueName = new StringBuilder();
                sbOneParameterName = new StringBuilder();
                // Null values are left out entirely, so those columns take their database defaults
                // rather than NULL.
                if (DataTypeCheck.isAnyNull(nametype.mValue))
                {
                    continue;
                }
                switch (nametype.Type)
                {
                    case EMParameterType.normal:
                        sbOneValueName.Append(nametype.getName(false));
                        if (DataTypeCheck.IsString(nametype.mValue) || nametype.mValue is Guid)
                        {
                            sbOneParameterName.Append("'").Append(nametype.mValue.ToString()).Append("'");
                        }
                        else if (DataTypeCheck.IsNumeric(nametype.mValue))
                        {
                            if (DataTypeCheck.IsFloat(nametype.mValue))
                            {
                                double t = Convert.ToDouble(nametype.mValue);
                                // NaN or infinity skips the field before either list gets an
                                // entry, so the columns and values stay aligned.
                                if (Double.IsNaN(t) || Double.IsInfinity(t)) continue;
                            }
                            sbOneParameterName.Append(" ").Append(nametype.mValue.ToString()).Append(" ");
                        }
                        else if (DataTypeCheck.isEnum(nametype.mValue))
                        {
                            sbOneParameterName.Append(" ").Append(Convert.ToInt32(nametype.mValue)).Append(" ");
                        }
                        else if (DataTypeCheck.isDateTime(nametype.mValue))
                        {
                            sbOneParameterName.Append(getDateTimeFormatForDB(Convert.ToDateTime(nametype.mValue)));
                        }
                        else if (DataTypeCheck.isBinary(nametype.mValue))
                        {
                            Byte[] tByte = null;
                            if (nametype.mValue is SqlBinary)
                            {
                                tByte = ((SqlBinary)nametype.mValue).Value;
                            }
                            else
                            {
                                tByte = (Byte[])nametype.mValue;
                            }
                            String tBinary = "0x" + BinaryAccess.ToHexString(tByte);
                            sbOneParameterName.Append(" ").Append(tBinary).Append(" ");
                        }
                        else if (DataTypeCheck.isBool(nametype.mValue))
                        {
                            int tValue = (Boolean)nametype.mValue ? 1 : 0;
                            sbOneParameterName.Append(" ").Append(tValue.ToString()).Append(" ");
                        }
                        else
                        {
                            info = "添加记录字段中有无法识别的类型字段";
                            throw new DBProxyException(info);
                        }
                        break;
                    case EMParameterType.DBFunction:
                        sbOneValueName.Append(nametype.getName(false));
                        sbOneParameterName.Append(" ").Append(nametype.mValue.ToString());
                        break;
                }
                // Column and value lists grow together, once per rendered field, which keeps their
                // positions matched.
                tFieldNames.Add(sbOneValueName.ToString());
                tParamValue.Add(sbOneParameterName.ToString());
            }
            sbInsert.Append(string.Join(",", tFieldNames.ToArray())).Append(")");
            sbValue.Append(string.Join(",", tParamValue.ToArray())).Append(")");
            sbInsert.Append(" ").Append(sbValue.ToString());
            if (mDBType == SupportDb.mysql || mDBType == SupportDb.oracle)
            {
                sbInsert.Append(";");
            }
            return sbInsert.ToString();
        }

        /// <summary>
        /// 指定表格名称,执行插入操作
        /// </summary>
        /// <param name="pTableName"></param>
        public void insert(String pTableName)
        {
            if (!string.IsNullOrEmpty(pTableName))
            {
                objectName = pTableName;
            }
            insert(false);
        }

        /// <summary>
        /// 执行插入操作
        /// </summary>
        /// <param name="pReturnIdentity">是否返回新增加的自动编码字段内容</param>
        public virtual void insert(Boolean pReturnIdentity = false)
        {
            // Checked again here so that insert fails before building any text.
            if (myParameterList.Count == 0)
            {
                throw new DBProxyException("请先设置要添加的数据字段!");
            }

            // The identity flag is stored on the agent before execution.
            myReturnIdentity = pReturnIdentity;
            var tSql = createInsert();
            executeNonQuery(tSql);
        }

        internal virtual void insertSecond(Boolean pReturnIdentity = false)
        {
            if (myParameterList.Count == 0)
            {
                throw new DBProxyException("请先设置要添加的数据字段!");
            }

            myReturnIdentity = pReturnIdentity;
            var tSql = createInsert(true);
            executeNonQuery(tSql);
        }

        /// <summary>
        /// 指定表格名称,修改数据都可使用该方法
        /// </summary>
        /// <param name="pTableName"></param>
        public void update(String pTableName)
        {
            if (!string.IsNullOrEmpty(pTableName))
            {
                objectName = pTableName;
            }
            update();
        }

        /// <summary>
        /// 执行修改操作
        /// </summary>
        public virtual void update()
        {
            // An UPDATE without conditions is refused here, although whereAppend alone could have
            // limited it.
            if (myParameterList.Count == 0)
            {
                throw new DBProxyException("请先设置要修改的数据字段!");
            }

            // Without this check, an update with no conditions would change every row.
            if (myConditionList.Count == 0)
            {
                throw new DBProxyException("请先设置要修改的字段条件!");
            }
            var tResult = createUpdate(false);
            if (tResult.mResult == EMHandleResult.handleOK)
            {
                executeNonQuery(tResult.mValue);
            }
            else
            {
                throw new DBProxyException(tResult.mValue);
            }
        }

        /// <summary>
        /// Same rules as update, applied to mySecondObjectName.
        /// </summary>
        internal virtual void updateSecond()
        {
            if (myParameterList.Count == 0)
            {
                throw new DBProxyException("请先设置要修改的数据字段!");
            }

            if (myConditionList.Count == 0)
            {
                throw new DBProxyException("请先设置要修改的字段条件!");
            }
            var tResult = createUpdate(true);
            if (tResult.mResult == EMHandleResult.handleOK)
            {
                executeNonQuery(tResult.mValue);
            }
            else
            {
                throw new DBProxyException(tResult.mValue);
            }
        }

        /// <summary>
        /// 指定表格进行删除操作
        /// </summary>
        /// <param name="tableName">表名</param>
        public virtual void delete(String tableName)
        {
            objectName = tableName;
            delete();
        }

        /// <summary>
        /// 进行删除操作
        /// </summary>
        public virtual void delete()
        {
            // Unlike update, delete does not require conditions.
            var tSql = createDelete();
            executeNonQuery(tSql);
        }
        public virtual void deleteSecond()
        {
            // Runs the second-table delete, with this agent's conditions as its WHERE clause.
            var tSql = createDeleteSecondTable();
            executeNonQuery(tSql);
        }

        public virtual void TruncateTable()
        {
            TruncateTable(objectName);
        }

        public virtual void TruncateTable(String pTableName)
        {
            // The name is checked and may be bracket-wrapped before TRUNCATE runs. This overload
            // does not change objectName.
            checkInvalidChar(pTableName, pTableName);
            String sql = "TRUNCATE TABLE " + packetObjec(pTableName);
            executeNonQuery(sql);
        }

        public virtual void dropTable(String pTableName)
        {
            checkInvalidChar(pTableName, pTableName);
            // Same checks as TruncateTable, but the table is dropped.
            String sql = "DROP TABLE " + packetObjec(pTableName);
            executeNonQuery(sql);
        }

        /// <summary>
        /// 创建group by的语句
        /// </summary>
        /// <returns>返回生成的group by语句</returns>
        protected string createGroup()
        {
            // Group entries are written in the order they were added, separated by commas.
            if (myGroupList.Count == 0)
            {
                return string.Empty;
            }

            StringBuilder sbGroup = new StringBuilder(" GROUP BY ");
            ParameterBase tParameter;
            for (int i = 0; i < myGroupList.Count - 1; i++)
            {
                tParameter = myGroupList[i];
                sbGroup.Append(tParameter.getName(false)).Append(",");
            }
            tParameter = myGroupList[myGroupList.Count - 1];
            sbGroup.Append(tParameter.getName(false)).Append(" ");
            return sbGroup.ToString();
        }
        #endregion

        /// <summary>
        /// 查询记录
        /// </summary>
        /// <returns></returns>
        protected virtual IDataReader read()
        {
            // Builds the SELECT from the current state. The returned reader's connection handling
            // depends on the subclass executeReader.
            string sSql = createSelect();
            return executeReader(sSql);
        }

        /// <summary>
        /// 读取第一行记录的第一列，如果没有记录则返回pDefaultValue
        /// </summary>
        /// <param name="pFieldName"></param>
        /// <returns></returns>
        public object readValue(String pFieldName, object pDefaultValue)
        {
            // Only a null result is replaced by the default. DBNull.Value is returned as is.
            var tValue = readValue(pFieldName);
            if (tValue == null) return pDefaultValue;
            return tValue;
        }

        /// <summary>
        /// 指定要查询的表格,以执行动态SQL语句
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public IDataReader read(string tableName)
        {
            // The table name is required here, and goes through the objectName checks.
            if (string.IsNullOrEmpty(tableName))
            {
                throw new DBProxyException("Table name is empty or null");
            }
            objectName = tableName;
            return read();
        }

        /// <summary>
        /// 分页查询记录集
        /// </summary>
        protected virtual IDataReader readPage()
        {
            // The count must run first: createPageSelect reads currentPageSize, which depends on
            // recordCount.
            _RecordCount = getCount();
            String tSql = createPageSelect(objectName);
            return executeReader(tSql);
        }

        /// <summary>
        /// 分页查询
        /// </summary>
        /// <returns></returns>
        public IDataReader readPage(string tableName)
        {
            objectName = tableName;
            return readPage();
        }

        /// <summary>
        /// 将查询结果通过DataTable保存
        /// </summary>
        public virtual DataTable select()
        {
            // Uses the current objectName and builder state.
            return executeSelect(createSelect());
        }

        /// <summary>
        /// 将查询结果通过DataTable保存
        /// </summary>
        public virtual DataTable select(string tableName)
        {
            // The name is checked under a readable label before the objectName setter checks it
            // again.
            checkInvalidChar(tableName, "表格名称");
            objectName = tableName;
            return select();
        }

        /// <summary>
        /// 将查询结果通过DataSet保存
        /// 指定查询表格
        /// </summary>
        public virtual DataSet selectDS(String tableName)
        {
            // Selects into a new DataSet from the subclass executeSelectDS.
            objectName = tableName;
            return executeSelectDS(createSelect());
        }

        /// <summary>
        /// 将查询结果通过DataSet保存
        /// 执行分页查询
        /// </summary>
        protected virtual DataSet selectPageDS()
        {
            // The count runs before the paged SELECT, for the same reason as in readPage.
            _RecordCount = getCount();
            String tSql = createPageSelect(objectName);
            return executeSelectDS(tSql);
        }

        /// <summary>
        /// 将查询结果通过DataSet保存
        /// 执行分页查询
        /// </summary>
        public virtual DataSet selectPageDS(String tableName)
        {
            objectName = tableName;
            return selectPageDS();
        }


        /// <summary>
        /// 将查询结果通过DataTable保存
        /// 执行分页查询
        /// </summary>
        public virtual string selectPageToTable(DataTable table1, string tableName)
        {
            // Counting first sets recordCount, which the page query's TOP values depend on.
            objectName = tableName;
            _RecordCount = getCount();
            String tSql = createPageSelect(objectName);
            return executeSelectToTable(table1, tSql);
        }

        #region 执行动态构造的Sql语句

        /// <summary>
        /// 执行一个动态Sql语句
        /// </summary>
        public virtual void executeSqlString(int index, bool pClearSqlString = false)
        {
            string strSql = null;
            // The upgradeable lock lets this call read the entry and, if asked, remove it without
            // another thread changing the list in between.
            mSqlListRWLock.EnterUpgradeableReadLock();
            try
            {
                // An index past the end throws from ArrayList itself before this null check.
                if (mySqlList[index] == null)
                {
                    throw new Exception("指定索引的执行语句不存在");
                }
                strSql = (string)mySqlList[index];
                if (pClearSqlString)
                {
                    // Upgrading to a write lock from the upgradeable read lock is allowed by
                    // ReaderWriterLockSlim.
                    mSqlListRWLock.EnterWriteLock();
                    try
                    {
                        mySqlList.RemoveAt(index);
                    }
                    finally
                    {
                        mSqlListRWLock.ExitWriteLock();
                    }
                }
            }
            finally
            {
                mSqlListRWLock.ExitUpgradeableReadLock();
            }
            // Execution happens after the lock is released, so a slow statement does not block
            // other list users.
            if (!string.IsNullOrEmpty(strSql))
            {
                executeNonQuery(strSql);
            }
        }

        /// <summary>
        /// 执行一个动态Sql语句并且按Scalar的方式返回结果
        /// </summary>
        public virtual object executeSclarSqlString(int index)
        {
            string strSql = string.Empty;
            // Reads the entry under the read lock. executeSclar runs after the lock is released.
            mSqlListRWLock.EnterReadLock();
            try
            {
                if (mySqlList[index] == null)
                {
                    throw new Exception("指定索引的执行语句不存在");
                }
                strSql = (string)mySqlList[index];
            }
            finally
            {
                mSqlListRWLock.ExitReadLock();
            }
            if (!string.IsNullOrEmpty(strSql))
            {
                return executeSclar(strSql);
            }
            return null;
        }

        /// <summary>
        /// 执行第一条动态Sql语句并且按Scalar的方式返回结果
        /// </summary>
        public virtual object executeSclarFirstSqlString()
        {
            // An empty batch list throws before index 0 is read.
            if (mySqlList.Count == 0)
            {
                throw new Exception("指定索引的执行语句不存在");
            }
            return executeSclarSqlString(0);
        }

        /// <summary>
        /// 执行一组Insert\Update\Delete语句,并按影响的记录总数返回
        /// 批量语句必须使用Go关键词分隔 \r\nGO\r\n
        /// </summary>
        protected HandleResult<int> executeSqlStringInternel(String pSql, IDbCommand pCmd)
        {
            // The result starts at 0 with handleOK, so empty text counts as success with no rows
            // affected.
            var tResult = new HandleResult<int>(EMHandleResult.handleOK);
            if (string.IsNullOrEmpty(pSql))
            {
                return tResult;
            }
            // Parts are split on "\r\nGO", matching case. The GO line itself is removed, and any
            // text after GO on that line stays in the next part.
            var tSqlString = pSql.Split(new String[] { "\r\nGO" }, StringSplitOptions.RemoveEmptyEntries);
            if (tSqlString.Length == 0) return tResult;

            String tTmp;
            foreach (var str in tSqlString)
            {
                if (string.IsNullOrEmpty(str)) continue;
                // Line breaks are kept as \r: a script written with AppendLine under Mono breaks
                // lines with \n alone, which must not join the words of two lines.
                tTmp = str.Replace("\r\n", "\r").Replace("\n", "\r");
                if (string.IsNullOrEmpty(tTmp)) continue;
                pCmd.CommandText = tTmp;
                var tTmpResult = pCmd.ExecuteNonQuery();
                // Only positive counts are added. ExecuteNonQuery returns -1 for statements that
                // affect no rows, so for example 3 and -1 give 3.
                if (tTmpResult > 0) tResult.mValue = tResult.mValue + tTmpResult;
            }
            return tResult;
        }

        #endregion

        public int getCount(string tableName)
        {
            // Sets the table through objectName before the subclass counts.
            objectName = tableName;
            return getCount();
        }

        /// <summary>
        /// 返回第一个符合查询条件的记录
        /// 如果有记录将自动将查询字段赋值
        /// </summary>
        protected virtual bool executeSelectOne(string strSql)
        {
            // Opens before the reader runs. connectionEnd in the finally block closes only what
            // this call's open changed.
            connectionBegin();
            IDataReader dataReader = executeReader(strSql);
            try
            {
                if (dataReader.Read())
                {
                    foreach (string fieldName in mySelectDict.Keys)
                    {
                        // Each select key is read from the row by name and written back through
                        // the indexer, so the values of the fields become the row's values.
                        this[fieldName] = dataReader[fieldName];
                    }
                    // recordCount reflects only whether a row was found, 1 or 0.
                    _RecordCount = 1;
                    return true;
                }
                else
                {
                    _RecordCount = 0;
                    info = "未读取纪录";
                    return false;
                }
            }
            finally
            {
                // The reader is closed before connectionEnd, so the connection is no longer in use
                // when it may be closed.
                dataReader.Close();
                connectionEnd();
            }
        }

        /// <summary>
        /// 返回符合查询条件的记录字段
        /// 将记录字符存到指定DataSet中,而非Dict中,以免SelectOne与其它方法互相影响
        /// </summary>
        public void selectToDSB(DataSet ds1, String tableName)
        {
            // Appends the rows into the caller's DataSet instead of mySelectDict.
            checkInvalidChar(tableName, "表格名称");
            objectName = tableName;
            executeSelectToDS(ds1, createSelect());
        }

        /// <summary>
        /// 返回符合查询条件的记录字段
        /// </summary>
        public string selectToTable(DataTable table1, string tableName)
        {
            objectName = tableName;
            string tSql = createSelect();
            return executeSelectToTable(table1, tSql);
        }

        /// <summary>
        /// 根据含有查询条件的对象获取符合查询条件的记录字段集
        /// </summary>
        public string selectToTable(DataTable table1)
        {
            // This overload relies on a table already set. Without one it throws instead of
            // building a bare FROM.
            if (string.IsNullOrEmpty(objectName))
            {
                throw new Exception("Table name is empty");
            }
            string tSql = createSelect();
            return executeSelectToTable(table1, tSql);
        }

        /// <summary>
        /// 为使用者提供一个DataSet容器，用于存储从数据库提取的数据
        /// </summary>
        public DataSet dataSet
        {
            get
            {
                // Created on first use and kept until clearAll or Dispose.
                if (myDataSet == null)
                {
                    myDataSet = new DataSet();
                }
                return myDataSet;
            }
            set
            {
                myDataSet = value;
            }
        }

        /// <summary>
        /// 分页查询
        /// </summary>
        /// <returns></returns>
        public DataTable selectPage(string tableName)
        {
            objectName = tableName;
            // Same count-before-query order as readPage.
            _RecordCount = getCount();
            string tSql = createPageSelect(tableName);
            return executeSelect(tSql);
        }

        /// <summary>
        /// 计算生成pageCount的方法
        /// </summary>
        /// <param name="nRowCount">记录集的行数</param>
        /// <param name="nPageSize">每页的行数</param>
        protected int getPageCount(int nRowCount, int nPageSize)
        {
            // A zero page size throws rather than divide by zero.
            if (nPageSize == 0)
            {
                throw new DBProxyException("分页查询时,PageSize不能为0");
            }
            // Integer division rounds down, so a remainder adds one page. For example, 25 rows at
            // 10 per page: 2 remainder 5 gives 3.
            int pageCount = nRowCount / nPageSize;
            int mod = nRowCount % nPageSize;

            if (mod > 0)
            {
                pageCount++;
            }
            return pageCount;
        }

        /// <summary>
        /// 当前页的记录数
        /// </summary>
        public int currentPageSize
        {
            get
            {
                // Pages before the last are full. On the last page, for example page 2 of 3 with
                // 25 records, 25 % 10 leaves 5.
                if (this.mPageIndex < this.pageCount - 1)
                {
                    return pageSize;
                }
                else
                {

                    // This is also reached when pageCount is 0, where a zero pageSize would throw.
                    int nMod = this.recordCount % pageSize;
                    if (nMod == 0)
                    {
                        return pageSize;
                    }
                    else
                    {
                        return nMod;
                    }
                }
            }
        }
        /// <summary>
        /// 生成Where的语句
        /// </summary>
        /// <returns>返回生成的where语句</returns>
        internal string createWhere()
        {
            // With no conditions, only whereAppend is used, as the whole WHERE clause.
            if (myConditionList.Count <= 0)
            {
                if (whereAppend.Length > 0)
                {
                    return " WHERE " + whereAppend;
                }
                return string.Empty;
            }
            StringBuilder sbWhere = new StringBuilder(" WHERE ");
            ConditionParameter tParam;
            // Counts conditions since the start or the last opening bracket. A connector is
            // written only when this counter is non-zero.
            int tWhere_ConditionIndex = 0;
            for (int i = 0; i < myConditionList.Count; i++)
            {
                tParam = myConditionList[i];
                sbWhere.Append(" ");
                switch (tParam.mConditionType)
                {
                    // A bracket entry writes whichever of its bracket strings applies. An opening
                    // bracket resets the counter, so the first condition inside it gets no
                    // connector.
                    case ConditionParameterType.Bracket:
                        sbWhere.Append(tParam.BeginBracketString);
                        //注意BeginBracketString为字符串,字符为空时将使用length,这是个中间处理环节
                        sbWhere.Append(tParam.EndBracketString);
                        if (tParam.BeginBracket)
                        {
                            tWhere_ConditionIndex = 0;
                        }
                        break;
                    // Explicit logic entries are written as given, between their neighbours.
                    case ConditionParameterType.Logic:
                        sbWhere.Append(" ").Append(tParam.LogicString).Append(" ");
                        break;
                    case ConditionParameterType.Condition:
                    case ConditionParameterType.DBFunction:
                    case ConditionParameterType.dpDateWholeDay:
                        // The connector is the condition's own LogicString, as set by
                        // setDefaultLogicType when it was added.
                        if (tWhere_ConditionIndex != 0)
                        {
                            sbWhere.Append(" ").Append(tParam.LogicString).Append(" ");
                        }
                        tWhere_ConditionIndex++;
                        // A bit test is written as "(name op value)>0", with the operator from
                        // getCompareString, and only for int or enum values.
                        if(tParam.Compare == CompareType.BitContain)
                        {
                            if (DataTypeCheck.IsInt(tParam.mValue1) || DataTypeCheck.isEnum(tParam.mValue1))
                            {
                                sbWhere.Append("(").Append(tParam.getName(false)).Append(tParam.getCompareString()).Append(Convert.ToInt32(tParam.mValue1)).Append(")>0");
                            }
                        }
                        else if (tParam.Compare == CompareType.Between || tParam.Compare == CompareType.NotBetween)
                        {
                            // Between forms, including whole-day ranges, are rendered by the
                            // overridable createBetweenWhere.
                            createBetweenWhere(sbWhere, tParam);
                        }
                        else if (tParam.Compare == CompareType.Mod)
                        {
                            // Written as "(name op divisor)=remainder" using the Int32 values
                            // stored by addModCondition.
                            sbWhere.Append("(").Append(tParam.getName(false)).Append(tParam.getCompareString()).Append(Convert.ToInt32(tParam.mValue1))
                                .Append(")=").Append(Convert.ToInt32(tParam.mValue2));
                        }
                        else
                        {
                            sbWhere.Append(tParam.getName(false)).Append(" ");
                            // Strings were escaped in addConditionBase. Function text goes in
                            // parentheses, and plain values in quotes.
                            if (DataTypeCheck.IsString(tParam.mValue1) || tParam.mValue1 is Guid)
                            {
                                if (tParam.mConditionType == ConditionParameterType.DBFunction)
                                {
                                    sbWhere.Append(tParam.getCompareString()).Append(" (").Append(tParam.mValue1.ToString()).Append(")");
                                }
                                else
                                {
                                    sbWhere.Append(tParam.getCompareString()).Append(" '").Append(tParam.mValue1.ToString()).Append("'");
                                }
                            }
                            else if (DataTypeCheck.isDateTime(tParam.mValue1))
                            {
                                // Date comparisons use the overridable createDateTimeWhere, so a
                                // subclass can change the date format.
                                createDateTimeWhere(sbWhere, tParam);
                            }
                            else if (DataTypeCheck.IsNumeric(tParam.mValue1))
                            {
                                sbWhere.Append(tParam.getCompareString()).Append(" ").Append(tParam.mValue1);
                            }
                            else if (DataTypeCheck.isEnum(tParam.mValue1))
                            {
                                sbWhere.Append(tParam.getCompareString()).Append(" ").Append(Convert.ToInt32(tParam.mValue1));
                            }
                            else if (DataTypeCheck.isBinary(tParam.mValue1))
                            {
                                Byte[] tByte = null;
                                if (tParam.mValue1 is SqlBinary)
                                {
                                    tByte = ((SqlBinary)tParam.mValue1).Value;
                                }
                                else
                                {
                                    tByte = (Byte[])tParam.mValue1;
                                }
                                String tBinary = "0x" + BinaryAccess.ToHexString(tByte);
                                sbWhere.Append(tParam.getCompareString()).Append(" ").Append(tBinary);
                            }
                            else if (DataTypeCheck.IsNull(tParam.mValue1) || DataTypeCheck.IsDBNull(tParam.mValue1))
                            {
                                // Null or DBNull values use the null compare form, for example an
                                // IS NULL style test.
                                sbWhere.Append(tParam.getNullCompareString()).Append(" ").Append(" null ");
                            }
                            else if (DataTypeCheck.isBool(tParam.mValue1))
                            {
                                int tValue = (Boolean)tParam.mValue1 ? 1 : 0;
                                sbWhere.Append(tParam.getCompareString()).Append(" ").Append(tValue.ToString());
                            }
                            else if (DataTypeCheck.IsList(tParam.mValue1))
                            {
                                // A list value becomes an "(a,b,…)" set through createListWhere.
                                createListWhere(sbWhere, tParam);
                            }
                            else
                            {
                                info = "条件字段中有无法识别的字段类型:" + tParam.mValue1.GetType().ToString();
                                throw new DBProxyException(info);
                            }
                        }
                        break;
                }
            }
            // Extra text is joined with AND only when it is longer than 3 characters.
            if (whereAppend.Length > 3)
            {
                sbWhere.Append(" AND ").Append(whereAppend);
            }
            // " WHERE " is 7 characters, so anything longer means at least one piece was written.
            if (sbWhere.Length > 7)
            {
                return sbWhere.ToString();
            }
            else
            {
                return string.Empty;
            }
        }

        /// <summary>
        /// 创建日期条件格式,方便子类覆盖至特殊格式
        /// </summary>
        /// <param name="pWhere"></param>
        /// <param name="pSP"></param>
        protected virtual void createDateTimeWhere(StringBuilder pWhere, ConditionParameter pSP)
        {
            // Written as the compare string followed by the database's date format from the
            // subclass.
            pWhere.Append(pSP.getCompareString()).Append(getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue1)));
        }

        /// <summary>
        /// 创建列表条件格式,方便子类覆盖至特殊格式
        /// </summary>
        /// <param name="pWhere"></param>
        /// <param name="pSP"></param>
        protected virtual void createListWhere(StringBuilder pWhere, ConditionParameter pSP)
        {
            // Items are written by type: numbers as is, enums as Int32, anything else quoted with
            // doubled quotes. For example, {1, 2} gives " (1,2)", and {"a"} gives " ('a')".
            IEnumerable tListObj = pSP.mValue1 as IEnumerable;
            IEnumerator tEnum = tListObj.GetEnumerator();
            var tSb = new StringBuilder(" (");
            var tFirst = true;
            while (tEnum.MoveNext())
            {
                if (tFirst) tFirst = false;
                else tSb.Append(",");
                if (DataTypeCheck.IsNumeric(tEnum.Current))
                {
                    tSb.Append(tEnum.Current.ToString());
                }
                else if (DataTypeCheck.isEnum(tEnum.Current))
                {
                    tSb.Append(Convert.ToInt32(tEnum.Current).ToString());
                }
                else
                {
                    tSb.Append("'").Append(tEnum.Current.ToString().Replace("'", "''")).Append("'");
                }
            }
            tSb.Append(")");
            pWhere.Append(pSP.getCompareString()).Append(tSb.ToString());
        }

        /// <summary>
        /// 创建区间条件格式,方便子类覆盖至特殊格式
        /// </summary>
        /// <param name="pWhere"></param>
        /// <param name="pSP"></param>
        protected virtual void createBetweenWhere(StringBuilder pWhere, ConditionParameter pSP)
        {
            // Whole day: from the start of the first day up to the start of the day after the
            // last. For example, from day 1 at 14:30 to day 3 becomes >= day 1 00:00 and < day 4
            // 00:00.
            if (pSP.mConditionType == ConditionParameterType.dpDateWholeDay && pSP.Compare == CompareType.Between
                && DataTypeCheck.isDateTime(pSP.mValue1) && DataTypeCheck.isDateTime(pSP.mValue2))
            {
                // 整天: from the start of the first day up to the start of the day after the last.
                pWhere.Append("(").Append(pSP.getName(false)).Append(" >= ").Append(getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue1).Date))
                    .Append(" AND ").Append(pSP.getName(false)).Append(" < ").Append(getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue2).Date.AddDays(1))).Append(")");
                return;
            }
            // Numeric or enum bounds are written unquoted, and only when both bounds qualify.
            if (DataTypeCheck.IsNumeric(pSP.mValue1) || DataTypeCheck.isEnum(pSP.mValue1))
            {
                if (DataTypeCheck.IsNumeric(pSP.mValue2) || DataTypeCheck.isEnum(pSP.mValue2))
                {
                    pWhere.Append("(").Append(pSP.getName(false)).Append(pSP.getCompareString()).Append(pSP.mValue1.ToString()).Append(" AND ").Append(pSP.mValue2.ToString()).Append(")");
                }
            }
            else if (DataTypeCheck.isDateTime(pSP.mValue1) && DataTypeCheck.isDateTime(pSP.mValue2))
            {
                pWhere.Append("(").Append(pSP.getName(false)).Append(pSP.getCompareString()).Append(getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue1))).Append(" AND ").Append(getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue2))).Append(")");
            }
            else if (pSP.mConditionType == ConditionParameterType.DBFunction)
            {
                pWhere.Append("(").Append(pSP.getName(false)).Append(pSP.getCompareString()).Append(pSP.mValue1.ToString()).Append(" AND ").Append(pSP.mValue2.ToString()).Append(")");
            }
            else
            {
                // Other bounds are quoted. String bounds were escaped in addConditionBase.
                pWhere.Append("(").Append(pSP.getName(false)).Append(pSP.getCompareString()).Append("'").Append(pSP.mValue1).Append("'").Append(" AND ").Append("'").Append(pSP.mValue2).Append("'").Append(")");
            }
        }

        public void clearSelect()
        {
            // Each clear method also recreates a container that Dispose set to null, but the sql
            // list lock is not recreated.
            if (mySelectDict == null)
            {
                mySelectDict = new Dictionary<String, SelectParameter>();
            }
            else if (mySelectDict.Count > 0)
            {
                mySelectDict.Clear();
            }
        }
        public void clearKeyField()
        {
            if (myKeyField == null)
            {
                myKeyField = new Dictionary<String, SelectParameter>();
            }
            else if (myKeyField.Count > 0)
            {
                myKeyField.Clear();
            }
        }

        public void clearParameter()
        {
            if (myParameterList == null)
            {
                myParameterList = new Dictionary<string, ValueParameter>();
            }
            else if (myParameterList.Count > 0)
            {
                myParameterList.Clear();
            }
        }

        public void clearCondition()
        {
            if (myConditionList == null)
            {
                myConditionList = new List<ConditionParameter>();
            }
            else if (myConditionList.Count > 0)
            {
                myConditionList.Clear();
            }
        }

        public void clearGroup()
        {
            if (myGroupList == null)
            {
                myGroupList = new List<ParameterBase>();
            }
            else if (myGroupList.Count > 0)
            {
                myGroupList.Clear();
            }
        }

        public void clearOrder()
        {
            if (myOrderList == null)
            {
                myOrderList = new List<OrderParameter>();
            }
            else if (myOrderList.Count > 0)
            {
                myOrderList.Clear();
            }
        }

        public void clearSqlString()
        {
            // The batch list is cleared under the same write lock as the other batch edits.
            mSqlListRWLock.EnterWriteLock();
            try
            {
                if (mySqlList == null)
                {
                    mySqlList = new ArrayList();
                }
                else if (mySqlList.Count > 0)
                {
                    mySqlList.Clear();
                }
            }
            finally
            {
                mSqlListRWLock.ExitWriteLock();
            }
        }

        /// <summary>
        /// 清除掉上次动作的痕迹
        /// </summary>
        public void clearAll()
        {
            // Clears everything clearElement does, plus the batch, the DataSet, paging state and
            // the table name. The connection manager is kept.
            clearElement();
            clearSqlString();
            myDataSet = null;
            mPageIndex = 0;
            _RecordCount = 0;
            pageSize = 0;
            _ObjectName = string.Empty;
        }

        /// <summary>
        /// 清除掉上次动作的痕迹
        /// </summary>
        public void clearElement()
        {
            // Clears the statement-building state but keeps the table name, paging settings and
            // batch list, so the next statement starts from no fields or conditions.
            clearCondition();
            clearGroup();
            clearOrder();
            clearParameter();
            clearSelect();
            clearKeyField();
            affectedRecord = 0;
            myReturnIdentity = false;
            myIdentityResult = null;
            myReturnIdentity = false;
            affectedRecord = 0;
        }

        /// <summary>
        /// Exposes the live list, so changes through it affect the next createWhere. The setter
        /// replaces the list this agent builds from.
        /// </summary>
        public List<ConditionParameter> conditions
        {
            get { return myConditionList; }
            set
            {
                myConditionList = value;
            }
        }

        public Dictionary<String, ValueParameter> parameters
        {
            get { return myParameterList; }
            set
            {
                myParameterList = value;
            }
        }

        public List<ParameterBase> groupList
        {
            get { return myGroupList; }
            set
            {
                myGroupList = value;
            }
        }

        /// <summary>
        /// 将sql值中的转译字符转译
        /// </summary>
        [Obsolete("请使用filterParameterSQL来代替str2Sql")]
        public String str2Sql(String strSql)
        {
            // Kept for older callers. It behaves exactly like filterParameterSQL.
            return filterParameterSQL(strSql);
        }

        /// <summary>
        /// 将sql值中的转译字符转译
        /// </summary>
        public virtual String filterParameterSQL(String strSql)
        {
            // null sets info and returns empty instead of throwing.
            if ((object)strSql == null)
            {
                info = "不允许传入null值的字符串类型";
                return String.Empty;
            }

            if (strSql.StartsWith(" "))
            {
                strSql = strSql.TrimStart(new char[] { ' ' });
            }
            if (strSql.EndsWith(" "))
            {
                strSql = strSql.TrimEnd(new char[] { ' ' });
            }

            // Only spaces are trimmed, and quotes are doubled. For example, " it's " becomes
            // "it''s".
            return strSql.Replace("'", "''");
        }

        /// <summary>
        /// 将条件值中的转译字符转译
        /// </summary>
        public virtual String filterConditionSQL(String strSql)
        {
            // This is meant for LIKE patterns, as used by addConditionBase.
            if ((object)strSql == null)
            {
                info = "不允许传入null值的字符串类型";
                return String.Empty;
            }
            // "[" is escaped before the others, so the brackets added for %, _ and ^ are not
            // escaped again. For example, "5%_a" becomes "5[%][_]a".
            String strNew = strSql.Replace("'", "''");
            //如果是Like语句,单引号后的拦还需要转译下面的字符才能实现准确查询
            strNew = strNew.Replace("[", "[[]");
            strNew = strNew.Replace("%", "[%]");
            strNew = strNew.Replace("_", "[_]");
            strNew = strNew.Replace("^", "[^]");
            return strNew;
        }

        /// <summary>
        /// 检查表名 字段名 否存在单引号等非法字符
        /// </summary>
        protected void checkInvalidChar(string str1, string msg)
        {
            // Any change made by filtering means the text had a quote or an edge space. For
            // example, "ab'c" or " t" throws, while "Orders" passes.
            string str2 = filterParameterSQL(str1);
            if (string.Compare(str2, str1, true) != 0)
            {
                info = msg + "含有系统不允许字符";
                throw new DBProxyException(info);
            }
        }

        /// <summary>
        /// 检查字符格式,将字段加入[]
        /// </summary>
        /// <param name="pObject"></param>
        /// <returns></returns>
        protected string packetObjec(string pObject)
        {
            // Empty or whitespace names and names longer than 256 characters throw.
            if (string.IsNullOrEmpty(pObject.Trim()))
            {
                throw new DBProxyException("数据库目标对像不允许为空");
            }
            if (pObject.Length > 256)
            {
                throw new DBProxyException("数据库目标对像长度不能超过256");
            }
            //mysql在Containkey中自动包含了Word换行字符和其它特殊字符而影响Key判定
            Boolean tUsePacket = false;
            // Names in ParameterBase.mSqlServerKeywords, compared ignoring case, or names
            // containing "-", are wrapped in brackets. For example, "my-table" becomes
            // "[my-table]".
            if (Array.FindIndex(ParameterBase.mSqlServerKeywords, p1 => String.Compare(p1, pObject, true) == 0) >= 0) tUsePacket = true;
            else if (pObject.Contains("-")) tUsePacket = true;
            else tUsePacket = false;

            if (tUsePacket)
            {
                String tTmp = "";
                // Existing brackets are kept, so wrapping an already wrapped name leaves it
                // unchanged.
                if (pObject[0] != '[')
                {
                    tTmp = "[" + pObject;
                }
                else
                {
                    tTmp = pObject;
                }
                if (pObject[pObject.Length - 1] != ']')
                {
                    tTmp = tTmp + "]";
                }
                return tTmp;
            }
            else
            {
                return pObject;
            }
        }

        [Obsolete("此方法将淘汰,请使用addSelectFromTable方法")]
        public void addFieldFromTable(System.Data.DataTable table1)
        {
            // Kept for older callers. It forwards to addSelectFromTable.
            addSelectFromTable(table1);
        }

        /// <summary>
        /// 从指定表格的DataRow中提取字段集合加入列表.并将表名指定到本对像用于提高写代码效率
        /// </summary>
        /// <param name="pTable"></param>
        public void addSelectFromTable(DataTable pTable)
        {
            // Replaces the SELECT list and the table name with the DataTable's columns and
            // TableName.
            clearSelect();
            //当前对像表名使用表格的TableName,因为外部创建表格时可以指定表格名字
            objectName = pTable.TableName;
            foreach (DataColumn drField in pTable.Columns)
            {
                // Unique columns become key selects, which createPageSelect can order by.
                if (drField.Unique)
                {
                    addKeySelect(drField.ColumnName);
                }
                else
                {
                    addSelect(drField.ColumnName);
                }
            }
        }

        public virtual void closeReader(IDataReader reader)
        {
            // Already closed readers are left alone. Clearing the parameter affects only this
            // method's copy.
            if (reader != null)
            {
                if (!reader.IsClosed)
                {
                    reader.Close();
                }
                reader = null;
            }
        }

        /// <summary>
        /// 返回符合条件的第一个记录
        /// </summary>
        public Boolean selectOne()
        {
            // Reads the first row into the select fields through executeSelectOne.
            return executeSelectOne(createSelect());
        }

        /// <summary>
        /// 返回符合条件的第一个记录
        /// 将返回的记录写到当反对像容器中
        /// </summary>
        /// <param name="tableName">表格名称</param>
        public Boolean selectOne(string tableName)
        {
            objectName = tableName;
            return executeSelectOne(createSelect());
        }

        /// <summary>
        /// 获取Select指定字段的索引位置
        /// </summary>
        /// <param name="pName"></param>
        /// <returns></returns>
        public int getSelectIndex(String pName)
        {
            // Returns the position assigned by addSelect, in the order fields were added.
            if (!mySelectDict.ContainsKey(pName))
            {
                throw new DBProxyException("Select field not exist");
            }
            return mySelectDict[pName].parameterIndex;
        }

        public YesNoResult tableExist()
        {
            // Checks the current objectName, which may already be bracket-wrapped.
            return tableExist(objectName);
        }
        public virtual YesNoResult tableExist(String pTableName)
        {
            // A separate agent from DBAgentFactory shares this agent's connection state through
            // requestConnectionManager. Both conditions are database functions, so they go in raw.
            // The table name's quotes are doubled inside N'…'. The table exists when its
            // sysobjects count is above zero.
            var tAgent = DBAgentFactory.getDBAgent(mDBType);
            tAgent.requestConnectionManager(mDBType, mConnectionManager);
            tAgent.addDBCondition2("id", CompareType.Equal, String.Format("object_id(N'{0}')", (pTableName ?? String.Empty).Replace("'", "''")), "");
            tAgent.addDBCondition2("1", CompareType.Equal, "OBJECTPROPERTY(id,N'IsTable')","");
            tAgent.objectName = "sysobjects";
            if (tAgent.getCount() > 0) return YesNoResult.mYesResult;
            else return YesNoResult.mNoResult;
        }
    }
}
