/*
 * Generic data access for entity type T. It reads T's table, view, key, field and subset
 * attributes by reflection and turns entity values into parameters, conditions and select lists on
 * a DBAgent. It then submits inserts, updates and deletes according to each entity's DataRowState.
 * The constructors or createConnectionManager set up mDBAgent and the per-database function object
 * mFunctions, and parseClassAttribute then fixes the table name and the view or join settings that
 * all later SQL generation depends on. Single and batch submit paths share the agent's statement
 * buffer, clearing it per entity, executing at the end, and then committing or rolling back each
 * entity's change tracking. Types marked with DBLinkAttribute are found across assemblies, cached,
 * and created per call so they can take part in inserts, updates, deletes, selects and delete
 * checks inside the same transaction, while static events report data changes to every instance
 * with the same T.
 */
namespace Lorvinix.DBProxy.DBArmor
{
    using System;
    using System.Collections.Generic;
    using System.Data.Common;
    using System.Linq;
    using System.Reflection;
    using System.Security;
    using System.Data;
    using Lorvinix.ShareModule;
    using Lorvinix.DBProxy.Common;

    /// <summary>
    /// 数据访问器,数据访问操作在这个类上实现
    /// </summary>
    [SecurityCritical]
    public class DbArmorBase<T> : IDisposable ,IDBLink where T :EntityBase , new ()
    {

        #region Event

        /// <summary>
        /// 数据库DBArmor连接对象自动数据变更事件，当处理事物后这个事件会重新激发
        /// </summary>
        public static event EventHandler<DADataAutoChangedEventArgs> eAutoDataChanged;


        /// <summary>
        /// 数据库DBArmor连接对象手工数据变更事件,发送数据通知时激发
        /// </summary>
        public static event EventHandler<DADataManualChangedEventArgs> eManualDataChanged;

        /// <summary>
        /// Raises eAutoDataChanged for one changed entity, but only outside a transaction: while
        /// mDBAgent.dbTran is set the call returns silently, and commitTran later raises a single
        /// notice for the whole transaction. The event is static, so it reaches subscribers of
        /// every DbArmorBase instance with the same T, not just this one. mDBAgent is read without
        /// a null check, so it must exist when this runs.
        /// </summary>
        internal void autoRaiseDataChangedEvent(DataRowState pChangedState , EntityBase pChangedEntity)
        {
            if (mDBAgent.dbTran != null) { return; }
            if (eAutoDataChanged != null)
            {
                eAutoDataChanged(this , new DADataAutoChangedEventArgs(pChangedState , pChangedEntity));
            }
        }

        /// <summary>
        /// Static helper for a manual change notice. Unlike the automatic path, it ignores any open
        /// transaction and carries only a state, not an entity. It needs no instance, and the given
        /// sender is handed to subscribers as is.
        /// </summary>
        public static void raiseManualDataChangedEvent(Object sender , DataRowState pChangedState)
        {
            if (eManualDataChanged != null)
            {
                eManualDataChanged(sender , new DADataManualChangedEventArgs(pChangedState));
            }
        }

        #endregion

        #region Property


        /// <summary>
        /// 事物状态下所有的执行数
        /// </summary>
        private int _IntervalReadMost = 0;

        /// <summary>
        /// 错误提示语
        /// </summary>
        public String info = "";

        /// <summary>
        /// 获取本DbArmor对像实体的连接字符串
        /// </summary>
        public String mConnectionString
        {
            get
            {
                // Read straight from the agent, so this throws NullReferenceException when no
                // agent was created or after Dispose has cleared mDBAgent.
                return mDBAgent.connectionString;
            }
        }


        /// <summary>
        /// 本DbArmor对像所采用的连接对像
        /// </summary>
        public DbConnection mConnection
        {
            get
            {
                return mDBAgent.connection;
            }
        }


        /// <summary>
        /// 获取本DbArmor对像的连接管理对像
        /// </summary>
        public ConnectionManager mConnectionManager
        {
            get
            {
                return mDBAgent.mConnectionManager;
            }
        }


        /// <summary>
        /// 调试模式，为true时不实际向数据库提交数据
        /// </summary>
        public bool mDebugMode = false;


        /// <summary>
        /// 是否禁用所有数据更新动作 
        /// </summary>
        public bool mDisableUpdate = false;


        /// <summary>
        /// 是否禁用所有数据插入动作
        /// </summary>
        public bool mDisableInsert = false;


        /// <summary>
        /// 是否禁用所有数据删除动作
        /// </summary>
        public bool mDisableDelete = false;


        /// <summary>
        /// 是否使用初始值特性，使用时修改数据只提交与初始值不同的字段
        /// </summary>
        public bool mUseOriginalValue = false;

        /// <summary>
        /// 是否是个视图
        /// </summary>
        public bool mIsDBView = false;


        /// <summary>
        /// 连接对像的管理类
        /// </summary>
        /// <param name="pDbType">依次为MsAccess,SqlServer,MySql数据库</param>
        /// <param name="pConnection">数据访问的链接对象</param>
        public SuccessFailResult createConnectionManager(SupportDb pDbType , DbConnection pConnection)
        {
            // The database type and function object are replaced on every call, even when an agent
            // already exists. Passing a different pDbType here therefore also switches between the
            // OleDb and SQL Server function sets.
            mDBType = pDbType;
            mFunctions = getArmorFunctionObject(pDbType);

            // An existing agent keeps its table name and join settings and only gets a new
            // connection manager. Attributes are not parsed again on this path.
            if (mDBAgent != null)
            {
                return mDBAgent.createConnectionManager(pDbType , pConnection);
            }
            else
            {
                // First-time setup for instances built with only the Boolean constructor. The
                // agent is created for pDbType, and parseClassAttribute must follow because it
                // writes the table name, view flags and join settings into mDBAgent. mOutput and
                // mStatistics are not created on this path.
                mDBAgent = DBAgentFactory.getDBAgent(pDbType);
                parseClassAttribute();
                return mDBAgent.createConnectionManager(pDbType , pConnection);
            }
        }


        /// <summary>
        /// 开始事物
        /// </summary>
        public void beginTran()
        {
            // Opens a transaction on the agent; commitTran or rollbackTran must end it. While it
            // is open, autoRaiseDataChangedEvent stays silent. The *AndCallLink methods call this
            // themselves when no transaction is passed in.
            mDBAgent.beginTransaction();
        }


        /// <summary>
        ///设置或获取当前的事物状态，在连续数据读取时可以使用，一般不建议使用
        /// </summary>
        public IDbTransaction mTran
        {
            get
            {
                return mDBAgent.dbTran;
            }
            set
            {
                // Assigning null is ignored, so this setter cannot clear a transaction; use
                // commitTran or rollbackTran for that.
                if (value == null) { return; }
                // The value is cast to DbTransaction, so an IDbTransaction implementation that is
                // not a DbTransaction throws InvalidCastException. The connection manager is
                // rebuilt around the given transaction for the current mDBType, which lets the
                // *AndCallLink methods join a caller's transaction.
                SuccessFailResult resultl = mDBAgent.createConnectionManager(mDBType , (DbTransaction)value);
                // A failed rebinding becomes a DBProxyException carrying the agent's message,
                // because a property setter cannot return a result.
                if (resultl.mResult == EMSuccessFail.resultFail)
                { throw new DBProxyException(resultl.mInfo); }
            }
        }


        /// <summary>
        ///提交事物
        /// </summary>
        public void commitTran()
        {
            // Commits, then raises one eAutoDataChanged with state Added and no entity, whatever
            // kinds of change the transaction held. This single notice stands in for the
            // per-entity notices that autoRaiseDataChangedEvent held back while the transaction
            // was open.
            mDBAgent.commitTransaction(true);

            if (eAutoDataChanged != null)
            {
                eAutoDataChanged(this , new DADataAutoChangedEventArgs(DataRowState.Added));
            }
        }


        /// <summary>
        /// 回滚事物
        /// </summary>
        public void rollbackTran()
        {
            // Guarded against a null agent, so calling it from a catch block after Dispose does
            // nothing instead of throwing. commitTran and beginTran have no such guard.
            if (mDBAgent != null) { mDBAgent.rollbackTransaction(true); }
        }



        /// <summary>
        /// 设置或获取默认数据每次读取记录的数量限制(策略模式)
        /// </summary>
        public Int32 mPageSize
        {
            get
            {
                // Without an agent the page size reads as 0 and assignments are dropped, so
                // setting mPageSize before an agent exists has no effect.
                if (mDBAgent != null)
                {
                    return mDBAgent.pageSize;
                }
                else { return 0; }
            }
            set
            {
                if (mDBAgent != null) { mDBAgent.pageSize = value; }
            }
        }

        public Int32 mIntervalReadMost
        {
            get
            {
                // A plain read-write counter; within this class nothing changes _IntervalReadMost
                // except this setter.
                return _IntervalReadMost;
            }
            set
            {
                _IntervalReadMost = value;
            }
        }



        /// <summary>
        /// 条件数据快，所有的条件这里赋值
        /// </summary>
        public T mCondition
        {
            get
            {
                // Created lazily through getEmptyData, so an override that returns a derived
                // entity also shapes the condition block. The same instance is kept until Dispose,
                // so values set for one query stay in place for the next unless they are
                // overwritten. addDefindCondition reads property values from it.
                if (_Condition1 == null)
                {
                    _Condition1 = getEmptyData();
                }
                return _Condition1;
            }
        }


        /// <summary>
        /// 配合mCondition使用，用于Between条件的第二值指定
        /// </summary>
        public T mConditionFellow
        {
            get
            {
                // Holds the upper bound for Between and NotBetween conditions. addDefindCondition
                // reads the same property from mCondition as the lower bound and from this object
                // as the upper bound. Example: to find rows with Age from 18 to 30, set
                // mCondition.Age to 18 and mConditionFellow.Age to 30.
                if (_ConditionFellow == null)
                {
                    _ConditionFellow = getEmptyData();
                }
                return _ConditionFellow;
            }
        }




        /// <summary>
        /// 默认的插入数据操作,本属性可以访问默认数据的字段值，在该默认数据上进行赋值修改等操作,然后调用submit，将数据统一提交到数据库中
        /// </summary>
        public T mDefaultData
        {
            get
            {
                // Reading creates a blank entity through getEmptyData if none exists. Unlike
                // createDefaultData, no row state is set on this path.
                if (_DefaultData == null)
                {
                    _DefaultData = getEmptyData();
                }
                return _DefaultData;
            }
            set
            {
                // Setting null is allowed; the next read then builds a fresh blank entity.
                _DefaultData = value;
            }
        }

        /// <summary>
        /// 创建默认数据，仅创建mDefaultData即默认数据，且不会丢弃先前的默认缓存区数据
        /// </summary>
        public void createDefaultData(DataRowState pState , Object pCreaterType = null)
        {
            // Replaces _DefaultData with a fresh entity for pCreaterType and gives it the explicit
            // state. That state later decides in submitInternal whether the entity is inserted,
            // updated or deleted. Entities already queued in mDefaultList stay queued.
            _DefaultData = getEmptyData(pCreaterType);
            _DefaultData.mRowState = pState;
        }

        /// <summary>
        /// 创建默认数据，仅创建mDefaultData即默认数据，且不会丢弃先前的默认缓存区数据
        /// </summary>
        public void createDefaultData(Object pCreaterType = null)
        {
            // Same as the overload above, but the row state is set by autoSetChanged on the entity
            // instead of being passed by the caller.
            _DefaultData = getEmptyData(pCreaterType);
            _DefaultData.autoSetChanged();
        }

        /// <summary>
        /// 将默认的数据加入到默认列表中以便进行统一的提交操作
        /// </summary>
        public void addDefaultToList()
        {
            // A null default is ignored. The list stores the reference itself, so call
            // createDefaultData before filling the next row. Otherwise the same object is queued
            // twice, and later edits also change the queued entry.
            if (_DefaultData != null)
            {
                // The list is created on first use and released by submit(), so every submit
                // starts a new batch.
                if (mDefaultList == null) { mDefaultList = new DBList<T>(); }
                mDefaultList.Add(_DefaultData);
            }
        }


        /// <summary>
        /// 提交本DbArmor对象内缓存的默认数据列表，没有列表时提交默认数据
        /// </summary>
        /// <returns>返回是有成功执行了语句</returns>
        public SuccessFailResult<Int32> submit(String pSubsetName = "")
        {
            // The queued list takes precedence. When it holds entries, only the list is submitted
            // and _DefaultData is left untouched.
            if (mDefaultList != null && mDefaultList.Count > 0)
            {
                SuccessFailResult<Int32> liSubmitResult = submit(mDefaultList , pSubsetName);
                // The list is cleared and released even when the submit failed, so a second call
                // does not resend the failed entries.
                mDefaultList.Clear();
                mDefaultList = null;
                return liSubmitResult;
            }

            else
            {
                // Without a list, the single default entity is required. Its absence throws
                // instead of returning a fail result.
                if (_DefaultData == null)
                {
                    throw new DBArmorException("未创建默认数据，请使用createDefaultData来创建默认数据，正确赋值后，再提交数据");
                }
                SuccessFailResult<Int32> lSubmitResult = submit(_DefaultData , pSubsetName);
                // The default entity is dropped after submitting, whether or not it succeeded, so
                // each new row needs createDefaultData or an mDefaultData assignment.
                _DefaultData = default(T);
                return lSubmitResult;
            }
        }

        /// <summary>
        /// 清除编辑条件设置和排序设置
        /// </summary>
        public void clearCondition()
        {
            // Delegates to the agent. addDefindCondition calls this first, so conditions added by
            // hand before it are discarded.
            mDBAgent.clearCondition();
        }

        /// <summary>
        /// 获取或设置本DbArmor通用操作对像所用的数据库对象名称ParamName
        /// 一般在不使用代码生成，或已经修改过代码生成模板时手工使用本属性
        /// </summary>
        public String mTableName
        {
            get
            {
                return _TableName;
            }
            set
            {
                // Also pushes the name to an existing agent, so SQL built afterwards targets the
                // new object. Before an agent exists, only the local field changes.
                _TableName = value;
                if (mDBAgent != null) { mDBAgent.objectName = _TableName; }
            }
        }

        /// <summary>
        /// 获取或设置所连接的数据库类型
        /// </summary>
        public SupportDb currentDBType
        {
            get
            {
                return mDBType;
            }
            set
            {
                // Only records the type. The agent, mFunctions and mStatistics built for the old
                // type stay in place until createConnectionManager is called.
                mDBType = value;
            }
        }

        #endregion


        #region **** VAR

        /// <summary>
        /// 所连接的数据库类型
        /// </summary>
        protected SupportDb mDBType = SupportDb.sqlServer;



        /// <summary>
        /// 缓存的链接列表
        /// </summary>

        private List<Type> _LinkObject;

        /// <summary>
        /// 条件数据块
        /// </summary>
        private T _Condition1;


        /// <summary>
        /// 条件数据块，作为second对像的条件
        /// </summary>
        private T _ConditionFellow;

        /// <summary>
        /// 默认数据，可用这个对像来保存默认条件对像
        /// </summary>
        private T _DefaultData;

        /// <summary>
        /// 数据的自动缓存列表，主要用于数据批量入库
        /// </summary>
        protected DBList<T> mDefaultList;

        /// <summary>
        /// 存储的表名称
        /// </summary>
        private String _TableName;

        #endregion


        #region **** Public Function & Object ****

        /// <summary>
        /// 数据库操作所用的功能函数对象
        /// </summary>
        public DBArmorFunction<T> mFunctions;

        /// <summary>
        /// 数据库扩展函数，例如查询单值，获取系统时间，获取/加载图片,转换数据库格式化当前时间等等 
        /// 还有执行带参数存储过程接口
        /// </summary>
        public DBAgent mDBAgent;

        /// <summary>
        /// 存储统计值
        /// </summary>
        public DBArmorStatistics<T> mStatistics;

        /// <summary>
        /// 外部输出功能对象
        /// </summary>
        public DBOutput<T> mOutput;

        #endregion


        #region **** Other Func ****

        /**
         * DB链接对象的相关方法
         **/

        /// <summary>
        /// 查找所有关联的表结构设置
        /// </summary>
        protected void searchLink(Boolean pForceRefresh = false)
        {
            // The link list is built once and reused on later calls. pForceRefresh rebuilds it,
            // for example after more assemblies have been loaded.
            if (_LinkObject != null)
            {
                if (!pForceRefresh) { return; }
            }
            _LinkObject = new List<Type>();

            // Candidate assemblies are gathered without duplicates. They are the entry assembly,
            // the assembly of this runtime type, the assembly of its base type unless that is this
            // library's own assembly, and the assemblies of any objects in _SearchObject.
            List<Assembly> lAssemblyList = new List<Assembly>();

            // GetEntryAssembly can return null, for example when called from unmanaged code. A
            // null entry is kept here and skipped by searchAssembly.
            Assembly la = Assembly.GetEntryAssembly();
            if (!lAssemblyList.Contains(la))
            {
                lAssemblyList.Add(la);
            }


            //主框架
            la = Assembly.GetAssembly(this.GetType());
            if (!lAssemblyList.Contains(la))
            {
                lAssemblyList.Add(la);
            }

            //基类
            if (this.GetType().BaseType != null)
            {
                Type lType = this.GetType().BaseType;
                la = Assembly.GetAssembly(lType);
                // The base type's assembly is skipped when it is the executing assembly, the one
                // containing this class. A type deriving directly from DbArmorBase therefore does
                // not cause this library to be scanned.
                if (la != Assembly.GetExecutingAssembly())
                {
                    if (!lAssemblyList.Contains(la))
                    {
                        lAssemblyList.Add(la);
                    }
                }
            }

            //主对象
            if (_SearchObject != null)
            {
                // Objects supplied through the constructor's pSearchObject add their own
                // assemblies to the search, so link classes in separately loaded assemblies can be
                // found.
                foreach (object lObj in _SearchObject)
                {
                    la = Assembly.GetAssembly(lObj.GetType());
                    if (!lAssemblyList.Contains(la))
                    {
                        lAssemblyList.Add(la);
                    }
                }
            }

            if (lAssemblyList != null && lAssemblyList.Count > 0)
            {
                // Each assembly is scanned in order, and matching types are appended to
                // _LinkObject.
                lAssemblyList.ForEach(searchAssembly);
            }

        }


        /// <summary>
        /// 查找LINK索引
        /// </summary>
        private void searchAssembly(Assembly pAssembly)
        {
            // A type counts as a link when it is a class with a DBLinkAttribute, inherited ones
            // included, whose mLinkType equals either this instance's runtime type or its direct
            // base type. Example: with UserArmor deriving from DbArmorBase<User> and MyUserArmor
            // deriving from UserArmor, a link declared for UserArmor also matches an instance of
            // MyUserArmor.
            if (pAssembly == null) { return; }
            Type[] arrayTypes = pAssembly.GetTypes();
            foreach (Type lType in arrayTypes)
            {
                if (lType.IsClass)
                {
                    if (!lType.IsDefined(typeof(DBLinkAttribute) , true)) { continue; }
                    Object[] lAttrArray = lType.GetCustomAttributes(typeof(DBLinkAttribute) , true);
                    if (lAttrArray.Length == 0) { continue; }
                    foreach (Object lAttr in lAttrArray)
                    {
                        DBLinkAttribute lLink = lAttr as DBLinkAttribute;
                        // Each matching type is added once. After it is added, break skips that
                        // type's remaining attributes.
                        if (lLink.mLinkType == this.GetType())
                        {
                            if (!_LinkObject.Contains(lType))
                            {
                                _LinkObject.Add(lType);
                                break;
                            }
                        }
                        else
                        {
                            if (lLink.mLinkType == this.GetType().BaseType)
                            {
                                if (!_LinkObject.Contains(lType))
                                {
                                    _LinkObject.Add(lType);
                                    break;
                                }
                            }
                        }
                    }
                }
            }
        }


        /// <summary>
        /// 当插入数据时调用关联表
        /// </summary>
        protected void callLinkInsert(Object pLinkData , IDbTransaction pTrans)
        {
            // Does nothing until searchLink has filled _LinkObject; the public *AndCallLink
            // methods call searchLink first. Each link type needs a parameterless constructor,
            // because a fresh instance is created per call with Activator.CreateInstance. That
            // instance is disposed in the finally block even when the link throws.
            if (_LinkObject == null || _LinkObject.Count <= 0) { return; }
            foreach (Type lLink in _LinkObject)
            {
                IDBLink ldb = Activator.CreateInstance(lLink) as IDBLink;
                try
                {
                    // The link receives this armor as sender, the entity and the current
                    // transaction, so its own writes can join the same transaction. An exception
                    // from it propagates to the caller, which rolls back only a transaction it
                    // opened itself.
                    ldb.linkInsert(this , pLinkData , pTrans);
                }
                finally
                {
                    ldb.Dispose();
                }
            }
        }


        /// <summary>
        /// 当修改数据时调用关联表
        /// </summary>
        protected void callLinkUpdate(Object pLinkData , IDbTransaction pTrans)
        {
            // Update counterpart of callLinkInsert: a new link instance per type per call,
            // disposed afterwards, with exceptions passed on.
            if (_LinkObject == null || _LinkObject.Count <= 0) { return; }
            foreach (Type lLink in _LinkObject)
            {
                IDBLink ldb = Activator.CreateInstance(lLink) as IDBLink;
                try
                {
                    ldb.linkUpdate(this , pLinkData , pTrans);
                }
                finally
                {
                    ldb.Dispose();
                }
            }
        }


        /// <summary>
        /// 当删除数据时调用关联表
        /// </summary>
        protected void callLinkDelete(Object pLinkData , IDbTransaction pTrans)
        {
            // Delete counterpart of callLinkInsert. deleteAndCallLink runs it only after
            // callLinkDeleteCheck raised no objection.
            if (_LinkObject == null || _LinkObject.Count <= 0) { return; }
            foreach (Type lLink in _LinkObject)
            {
                IDBLink ldb = Activator.CreateInstance(lLink) as IDBLink;
                try
                {
                    ldb.linkDelete(this , pLinkData , pTrans);
                }
                finally
                {
                    ldb.Dispose();
                }
            }
        }


        /// <summary>
        /// 当查询数据时调用关联表
        /// </summary>
        public void callLinkSelect(Object pLinkData , IDbTransaction pTrans = null)
        {
            // Unlike the other call helpers, this public method runs the link search itself,
            // because it can be called directly after a query without going through an
            // *AndCallLink method. The transaction is optional here and defaults to null.
            searchLink();

            if (_LinkObject == null || _LinkObject.Count <= 0) { return; }
            foreach (Type lLink in _LinkObject)
            {
                IDBLink ldb = Activator.CreateInstance(lLink) as IDBLink;
                try
                {
                    ldb.linkSelect(this , pLinkData , pTrans);
                }
                finally
                {
                    ldb.Dispose();
                }
            }
        }

        /// <summary>
        /// Asks each link type in turn whether the entity may be deleted. The first non-empty
        /// message stops the loop and is returned as the reason. An empty string means every link
        /// allowed the delete, or there are no links.
        /// </summary>
        protected String callLinkDeleteCheck(Object pLinkData , IDbTransaction pTrans)
        {
            if (_LinkObject == null || _LinkObject.Count <= 0) { return String.Empty; }
            foreach (Type lLink in _LinkObject)
            {
                IDBLink ldb = Activator.CreateInstance(lLink) as IDBLink;
                try
                {
                    String lResult = ldb.linkDeleteCheck(this , pLinkData , pTrans);

                    if (!String.IsNullOrEmpty(lResult))
                    {
                        return lResult;
                    }
                }
                finally
                {
                    ldb.Dispose();
                }
            }

            return String.Empty;
        }


        /// <summary>
        /// 连接插入
        /// </summary>
        public virtual void linkInsert(Object pLinkSender , Object pLinkData , IDbTransaction pTrans)
        {
        }


        /// <summary>
        /// 连接修改
        /// </summary>
        public virtual void linkUpdate(Object pLinkSender , Object pLinkData , IDbTransaction pTrans)
        {
        }


        /// <summary>
        /// 连接删除
        /// </summary>
        public virtual void linkDelete(Object pLinkSender , Object pLinkData , IDbTransaction pTrans)
        {
        }


        /// <summary>
        /// 连接查询
        /// </summary>
        public virtual void linkSelect(Object pLinkSender , Object pLinkData , IDbTransaction pTrans)
        {
        }

        /// <summary>
        /// 连接删除时检查条件
        /// </summary>
        public virtual String linkDeleteCheck(Object pLinkSender , Object pLinkData , IDbTransaction pTrans)
        {
            // Default answer of the delete check. An empty string means no objection, so a link
            // that does not override this never blocks a delete.
            return String.Empty;
        }


        /// <summary>
        /// 插入单体数据并调用关联表的插入，未给出事物时自动开启并提交事物
        /// </summary>
        public virtual void insertAndCallLink(T pData , IDbTransaction pTran = null , bool pNotCheckKeyExist = false)
        {
            // The link callbacks run before the insert itself, inside the same transaction, so a
            // link that throws stops the insert. When pTran is null, the method opens, commits
            // and, on any exception, rolls back its own transaction. With a caller's transaction
            // it only joins through mTran and leaves commit and rollback to the caller. Every
            // failure is rethrown.
            try
            {
                searchLink();
                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }

                callLinkInsert(pData , mTran);
                // pRaiseEvent false suppresses the per-entity notice from submitInternal; an Added
                // notice follows after success. A failed result is turned into an exception so
                // that rollback is handled in one place, the catch block.
                SuccessFailResult<Int32> lInsertResult = insertAndSubmitInternal(pData , false , pNotCheckKeyExist);
                if (lInsertResult.mResult == EMSuccessFail.resultFail)
                {
                    throw new DBProxyException(lInsertResult.mInfo);
                }

                if (pTran == null)
                {
                    commitTran();
                }

                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this , new DADataAutoChangedEventArgs(DataRowState.Added));
                }
            }
            catch (Exception)
            {
                // Only a transaction opened by this method is rolled back. A caller's transaction
                // is left for the caller to commit or roll back.
                if (pTran == null)
                {
                    rollbackTran();
                }
                throw;
            }
        }


        /// <summary>
        /// 批量插入数据并调用关联表的插入，未给出事物时自动开启并提交事物
        /// </summary>
        public virtual void insertAllAndCallLink(List<T> pEntitys , IDbTransaction pTran = null)
        {
            // Batch variant that inserts first and then calls the links for every entity. This is
            // the reverse of insertAndCallLink's order, so links see the rows already written
            // inside the transaction. Transaction ownership follows the same rule: opened,
            // committed and rolled back here only when pTran is null.
            try
            {
                searchLink();
                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }

                // An empty subset name is passed. A failed result becomes an exception so that the
                // catch block can roll back a self-opened transaction.
                SuccessFailResult<Int32> lInsertAllResult = insertAllAndSubmit(pEntitys , "" , false);
                if (lInsertAllResult.mResult == EMSuccessFail.resultFail)
                {
                    throw new DBProxyException(lInsertAllResult.mInfo);
                }
                // Each entity still in the list after the batch submit is passed to the links in
                // list order, together with the transaction now held by the agent.
                foreach (T lData in pEntitys)
                {
                    callLinkInsert(lData , mTran);
                }

                if (pTran == null)
                {
                    commitTran();
                }

                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this , new DADataAutoChangedEventArgs(DataRowState.Added));
                }
            }
            catch (Exception)
            {
                if (pTran == null)
                {
                    rollbackTran();
                }
                throw;
            }
        }


        /// <summary>
        /// 修改单体数据并调用关联表的修改，未给出事物时自动开启并提交事物
        /// </summary>
        public virtual void updateAndCallLink(T pData , IDbTransaction pTran = null)
        {
            // Same transaction rules as insertAndCallLink. Links run first inside the transaction,
            // then the update runs; a transaction is opened, committed and rolled back here only
            // when pTran is null, and every failure is rethrown.
            try
            {
                searchLink();
                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }

                // Link updates run before the entity's own update, so an exception from a link
                // prevents the update.
                callLinkUpdate(pData , mTran);
                SuccessFailResult<Int32> lUpdateResult = updateAndSubmitInternal(pData , false);
                if (lUpdateResult.mResult == EMSuccessFail.resultFail)
                {
                    throw new DBProxyException(lUpdateResult.mInfo);
                }

                if (pTran == null)
                {
                    commitTran();
                }

                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this , new DADataAutoChangedEventArgs(DataRowState.Modified));
                }
            }
            catch (Exception)
            {
                if (pTran == null)
                {
                    rollbackTran();
                }
                throw;
            }
        }


        /// <summary>
        /// 先检查关联表是否允许删除，再删除单体数据并调用关联表的删除
        /// </summary>
        public virtual SuccessFailResult<Int32> deleteAndCallLink(T pData , IDbTransaction pTran = null)
        {
            // Unlike the insert and update variants, this returns a result instead of throwing. A
            // veto from a link, a failed delete and any exception all come back as a fail result.
            // The delete check runs before any transaction is opened and is given a null
            // transaction, so a veto needs no rollback.
            try
            {
                searchLink();
                String lCheckResult = callLinkDeleteCheck(pData , null);
                if (!String.IsNullOrEmpty(lCheckResult))
                {
                    return SuccessFailResult<Int32>.createFailResult(lCheckResult);
                }

                if (pTran == null)
                {
                    beginTran();
                }
                else
                {
                    mTran = pTran;
                }

                // Link deletes run before the entity's own delete, inside the same transaction, so
                // a failing link delete stops the entity delete.
                callLinkDelete(pData , mTran);
                SuccessFailResult<Int32> lResult = deleteAndSubmit(pData , true);

                if (lResult.mResult != EMSuccessFail.resultFail)
                {
                    if (pTran == null)
                    {
                        commitTran();
                        // The Deleted notice is raised only after a self-opened transaction has
                        // been committed. With a caller's transaction no notice is raised here.
                        if (eAutoDataChanged != null)
                        {
                            eAutoDataChanged(this , new DADataAutoChangedEventArgs(DataRowState.Deleted));
                        }
                    }
                }
                else
                {
                    // A fail result rolls back only a self-opened transaction. With a caller's
                    // transaction the failed result is returned and the caller decides.
                    if (pTran == null)
                    {
                        rollbackTran();
                    }
                }

                return lResult;
            }
            catch (Exception lError)
            {
                // Exceptions from links or the agent are turned into a fail result after a
                // self-opened transaction is rolled back. Callers must therefore check mResult
                // rather than catch.
                if (pTran == null)
                {
                    rollbackTran();
                }
                return SuccessFailResult<Int32>.createFailResult(lError);
            }
        }


        #endregion








        #region **** [Public ] 代理类访问函数 ****

        /// <summary>
        /// 按实体的RowState将单体数据提交到数据库中
        /// </summary>
        public SuccessFailResult<Int32> submit(T pEntity , String pSubsetName = "")
        {
            // Public entry that dispatches on the entity's current mRowState, with change notices
            // enabled.
            return submitInternal(pEntity , true , pSubsetName);
        }


        /// <summary>
        ///  提交单体数据包括修改或删除等操作会激发事件
        /// </summary>
        internal SuccessFailResult<Int32> submitInternal(T pEntity , Boolean pRaiseEvent , String pSubsetName = "",Boolean pNotCheckKeyExist = false)
        {
            // Dispatches on mRowState through mFunctions, the OleDb or SQL Server implementation
            // chosen for mDBType. Added inserts, Deleted deletes and Modified updates by key.
            // After each successful call the entity's change tracking is committed, and the
            // affected count is read from the agent's affectedRecord. A failed call returns a fail
            // result with the current text of the public info field. The mDisable* flags are not
            // read here; the *AndSubmit wrappers check them.
            if (pEntity == null)
            {
                throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
            }

            if (mIsDBView) { throw new DBProxyException("视图类的对像不支持此操作"); }

            // Debug mode reports success without touching the database or the entity's state.
            if (mDebugMode)
            {
                return SuccessFailResult<Int32>.mSuccessResult;
            }

            EntityBase ltemp = (EntityBase)pEntity;

            switch (ltemp.mRowState)
            {
                case DataRowState.Added:
                    // pNotCheckKeyExist applies only to inserts. autoUpdateOrInsert passes true
                    // because it has just checked the key itself.
                    if (!mFunctions.insertByKey(pEntity , pRaiseEvent, pNotCheckKeyExist))
                    {
                        return SuccessFailResult<Int32>.createFailResult(info);
                    }
                    // commitStateChanged runs only after a successful database call, so a failure
                    // leaves the entity's pending state and values in place.
                    commitStateChanged(pEntity);
                    break;
                case DataRowState.Deleted:
                    if (!mFunctions.deleteByKey(pEntity , pRaiseEvent))
                    {
                        return SuccessFailResult<Int32>.createFailResult(info);
                    }
                    commitStateChanged(pEntity);
                    break;
                case DataRowState.Modified:
                    // pSubsetName is forwarded only to updates; inserts and deletes ignore it.
                    if (!mFunctions.updateByKey(pEntity , pRaiseEvent , pSubsetName))
                    {
                        return SuccessFailResult<Int32>.createFailResult(info);
                    }
                    commitStateChanged(pEntity);
                    break;
                default:
                    // Unchanged and Detached entities are not submitted. resultDoNothing with a
                    // count of 0 lets callers tell this case apart from success and failure.
                    return new SuccessFailResult<Int32>(EMSuccessFail.resultDoNothing , 0);
            }

            return SuccessFailResult<Int32>.createSuccessResult(mDBAgent.affectedRecord);
        }

        /// <summary>
        /// 插入所给出的单体数据到数据库中，该数据会被立即插入到数据库
        /// </summary>
        public SuccessFailResult<Int32> insertAndSubmit(T pEntity,Boolean pNotCheckKeyExist = false)
        {
            // Public wrapper with change notices enabled.
            return insertAndSubmitInternal(pEntity , true , pNotCheckKeyExist);
        }


        /// <summary>
        ///  插入所给出的单体数据到数据库中，该数据会被立即插入到数据库
        /// </summary>
        internal SuccessFailResult<Int32> insertAndSubmitInternal(T pEntity , Boolean pRaiseEvent , bool pNotCheckKeyExist )
        {
            // The guards run in a fixed order: view, disabled insert, null entity, then debug
            // mode. A view armor therefore throws even in debug mode, and a debug-mode call
            // returns before the row state is changed.
            if (mIsDBView) { throw new DBProxyException("视图类的对像不支持此操作"); }
            if (mDisableInsert) { throw new DBProxyException("本对像插入功能被禁用"); }
            if (pEntity == null) { throw new DBProxyException("本方法只支持从EntityBase继承的实体类"); }
            if (mDebugMode) { return SuccessFailResult<Int32>.mSuccessResult; }


            EntityBase ltemp = (EntityBase)pEntity;


            // Forces the state to Added whatever it was before, so submitInternal takes the insert
            // branch even for an entity loaded from the database.
            ltemp.mRowState = DataRowState.Added;


            SuccessFailResult<Int32> lResult = submitInternal(pEntity , pRaiseEvent, String.Empty, pNotCheckKeyExist);
            if (lResult.mResult == EMSuccessFail.resultFail)
            {
                // On failure, rollbackChanged is called on the entity. On success, submitInternal
                // has already called commitChanged.
                ltemp.rollbackChanged();
            }


            return lResult;
        }

        /// <summary>
        /// 批量插入数据到数据库中
        /// </summary>
        public virtual SuccessFailResult<Int32> insertAllAndSubmit(List<T> pEntitys , String pSubsetName = "", bool disableTran = false)
        {
            // The list must not be null. Every entity is marked for insert through
            // setInsertNotEvent(true) before the debug check, so even in debug mode the entities
            // come back marked. The batch then goes through submit(List), which builds all
            // statements and executes them once.
            if (mIsDBView)
                throw new DBProxyException("The view class to like does not support this operation");

            if (mDisableInsert)
                throw new DBProxyException("To insert function is disabled");


            pEntitys.ForEach(p => p.setInsertNotEvent(true));


            if (mDebugMode) { return SuccessFailResult<Int32>.mSuccessResult; }

            SuccessFailResult<int> lResult = submit(pEntitys, pSubsetName, disableTran);
            // On failure the tracked changes of every entity in the list are rolled back, because
            // the batch reports one result for all of them.
            if (lResult.mResult == EMSuccessFail.resultFail)
            {
                pEntitys.ForEach(rollbackStateChanged);
            }

            return lResult;
        }

        /// <summary>
        /// 修改单体数据到数据库中，该数据需要设置主键值
        /// </summary>
        public virtual SuccessFailResult<Int32> updateAndSubmit(T pEntity)
        {
            // Public wrapper with change notices enabled.
            return updateAndSubmitInternal(pEntity , true);
        }

        /// <summary>
        ///  修改单体数据所给出的单体数据到数据库中，该数据需要设置主键值
        /// </summary>
        public virtual SuccessFailResult<Int32> updateAndSubmitInternal(T pEntity , Boolean pRaiseEvent)
        {
            // Same guard order as insertAndSubmitInternal: view, disabled update, null entity,
            // debug mode. The state is then forced to Modified so the update branch is taken
            // through updateByKey, which means the entity's key properties must hold the row's key
            // values.
            if (mIsDBView) { throw new DBProxyException("视图类的对像不支持此操作"); }
            if (mDisableUpdate) { throw new DBProxyException("本对像更新功能被禁用"); }
            if (pEntity == null) { throw new DBProxyException("本方法只支持从EntityBase继承的实体类"); }
            if (mDebugMode) { return SuccessFailResult<Int32>.mSuccessResult; }

            EntityBase ltemp = (EntityBase)pEntity;

            ltemp.mRowState = DataRowState.Modified;


            SuccessFailResult<Int32> lResult = submitInternal(pEntity , pRaiseEvent);


            // A failed update calls rollbackChanged on the entity; a successful one has been
            // committed inside submitInternal.
            if (lResult.mResult == EMSuccessFail.resultFail) { ltemp.rollbackChanged(); }


            return lResult;
        }

        /// <summary>
        /// 修改批量数据到数据库中,所有Entity都需要设置主键值
        /// </summary>
        public virtual SuccessFailResult<Int32> updateAllAndSubmit(List<T> pEntitys)
        {
            // Here the debug check comes before the entities are marked, unlike
            // insertAllAndSubmit, so debug mode leaves their states untouched. Each entity is then
            // marked through setUpdateNotEvent, and the list goes through the batch path with no
            // update subset.
            if (mIsDBView)
                throw new DBProxyException("视图类的对像不支持此操作");

            if (mDisableUpdate)
                throw new DBProxyException("本对像更新功能被禁用");

            if (mDebugMode) { return SuccessFailResult<Int32>.mSuccessResult; }

            pEntitys.ForEach(p => p.setUpdateNotEvent());

            SuccessFailResult<int> lResult = submit(pEntitys);
            if (lResult.mResult == EMSuccessFail.resultFail)
            {
                pEntitys.ForEach(rollbackStateChanged);
            }

            return lResult;
        }

        /// <summary>
        /// 删除单体数据，该数据需要设置主键值
        /// </summary>
        public virtual SuccessFailResult<Int32> deleteAndSubmit(T pEntity , bool pRaiseEvent = true)
        {
            // Public wrapper; pRaiseEvent defaults to true.
            return deleteAndSubmitInternal(pEntity , pRaiseEvent);
        }


        /// <summary>
        /// 删除单体数据，该数据需要设置主键值
        /// </summary>
        internal virtual SuccessFailResult<Int32> deleteAndSubmitInternal(T pEntity , Boolean pRaiseEvent)
        {
            // Unlike the insert and update variants, the state is set to Deleted before the debug
            // check. In debug mode the entity therefore stays marked Deleted while nothing is sent
            // to the database.
            if (mIsDBView) { throw new DBProxyException("视图类的对像不支持此操作"); }
            if (mDisableDelete) { throw new DBProxyException("本对像删除功能被禁用"); }
            if (pEntity == null) { throw new DBProxyException("本方法只支持从EntityBase继承的实体类"); }

            EntityBase ltemp = (EntityBase)pEntity;
            ltemp.mRowState = DataRowState.Deleted;

            if (mDebugMode) { return SuccessFailResult<Int32>.mSuccessResult; }

            SuccessFailResult<Int32> lResult = submitInternal(pEntity , pRaiseEvent);

            if (lResult.mResult == EMSuccessFail.resultFail)
            {
                // A failed delete calls rollbackChanged on the entity; a successful one has been
                // committed inside submitInternal.
                ltemp.rollbackChanged();
            }


            return lResult;
        }


        /// <summary>
        /// 删除批量数据到数据库中，所有Entity都需要设置主键值
        /// </summary>
        public SuccessFailResult<Int32> deleteAllAndSubmit(List<T> pEntitys , bool pRaiseEvent = true)
        {
            return deleteAllAndSubmitInternal(pEntitys , pRaiseEvent);
        }

        /// <summary>
        ///    删除批量数据到数据库中，所有Entity都需要设置主键值
        /// </summary>
        internal SuccessFailResult<Int32> deleteAllAndSubmitInternal(List<T> pEntitys , bool pRaiseEvent)
        {
            // Same guard order as the single delete, except that the debug check comes before
            // marking, so debug mode leaves the entities untouched.
            if (mIsDBView) { throw new DBProxyException("视图类的对像不支持此操作"); }
            if (mDisableDelete) { throw new DBProxyException("本对像删除功能被禁用"); }
            if (mDebugMode) { return SuccessFailResult<Int32>.mSuccessResult; }


            pEntitys.ForEach(p => p.setDeleteNotEvent());

            // The list is marked through setDeleteNotEvent and submitted as one batch. Entities
            // whose state is Deleted after a successful execution are removed from pEntitys by the
            // batch path.
            SuccessFailResult<int> lResult = submitInternal(pEntitys, pRaiseEvent);

            if (lResult.mResult == EMSuccessFail.resultFail)
            {
                pEntitys.ForEach(rollbackStateChanged);
            }


            return lResult;
        }



        /// <summary>
        /// 提交自动缓存区的数据列表
        /// </summary>
        public SuccessFailResult<Int32> submit(DBList<T> pEntitys , String pSubsetName = "")
        {
            // Public wrapper for a DBList, with change notices enabled.
            return submitInternal(pEntitys , true , pSubsetName);
        }


        /// <summary>
        /// 提交自动缓存区的数据列表
        /// </summary>
        public SuccessFailResult<Int32> submitInternal(DBList<T> pEntitys , Boolean pRaiseEvent , String pSubsetName = "")
        {
            // getSubmitList supplies the entities to send, and getComprehensiveDataRowState
            // supplies the combined state for the notice. Both are read before submitting, so the
            // notice describes what was sent.
            List<T> lList = pEntitys.getSubmitList();
            DataRowState lState = pEntitys.getComprehensiveDataRowState();

            SuccessFailResult<int> lResult = submit(lList, pSubsetName);
            if (lResult.mResult == EMSuccessFail.resultSuccess)
            {
                // Only after success is the DBList recycled and a notice with the combined state
                // raised. A failure returns the batch result and leaves the DBList untouched.
                pEntitys.recycle();

                if (eAutoDataChanged != null)
                {
                    eAutoDataChanged(this , new DADataAutoChangedEventArgs(lState));
                }



                return SuccessFailResult<Int32>.createSuccessResult(mDBAgent.affectedRecord);
            }
            else { return lResult; }
        }

        /// <summary>
        /// 提交批量数据到数据库中
        /// </summary>
        public SuccessFailResult<Int32> submit(List<T> pEntitys , String pSubsetName = "" , bool disableTran = false)
        {
            // Public wrapper for a plain list, with change notices enabled.
            return submitInternal(pEntitys , true , pSubsetName , disableTran);
        }





        /// <summary>
        /// 提交批量数据到数据库中
        /// </summary>
        public SuccessFailResult<Int32> submitInternal(List<T> pEntitys , Boolean pRaiseEvent , String pSubsetName = "" , bool disableTran = false)
        {
            // Builds one statement batch for the whole list on the agent. For each entity, the
            // agent's element state is cleared, parameters or key conditions are built from the
            // entity, and the insert, delete or update text is appended with addSqlString.
            // Entities that are Unchanged or Detached, whose operation is disabled, or that have
            // nothing to write add no statement. The batch runs once at the end. An exception
            // there returns a fail result and leaves every entity's state as it was.
            if (mIsDBView) { throw new DBProxyException("视图类的对像不支持此操作"); }

            EntityBase ltemp;

            // lExists records whether any statement was appended, so a list of unchanged entities
            // executes nothing. lSubmit is the flag handed with the next addSqlString call.
            Boolean lExists = false;
            Boolean lSubmit = false;

            int lCount = 0;
            // Collects the kinds of change with a bitwise OR of DataRowState flags, for example
            // Added | Deleted for a mixed list. The final notice reports this value.
            DataRowState lChangedState = DataRowState.Unchanged;

            foreach (T ldata in pEntitys)
            {
                // A null entry aborts the whole batch before anything is executed.
                if (ldata == null)
                {
                    throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
                }
                ltemp = (EntityBase)ldata;

                // Cleared per entity so that parameters and conditions from the previous entity do
                // not leak into this entity's statements.
                mDBAgent.clearElement();
                switch (ltemp.mRowState)
                {
                    case DataRowState.Added:
                        // continue moves on to the next entity in the foreach, not just out of the
                        // switch, so the batch-size check below is also skipped for this entity.
                        if (mDisableInsert) { continue; }

                        // For a joined parent table an insert becomes two statements. The first
                        // uses parameters from createParameterFromDataForParentClass with
                        // createInsert(true); the second uses parameters from
                        // createParameterFromDataForSubClass with createInsert(false). Each half
                        // is appended only when it produced parameters.
                        if (mDBAgent.mJoinParent)
                        {
                            //字表初始值
                            HandleResult<String> lAgrs = createParameterFromDataForParentClass(ldata , true);
                            if (lAgrs.mResult == EMHandleResult.handleOK)
                            {
                                mDBAgent.addSqlString(mDBAgent.createInsert(true) , lSubmit);
                                lExists = true;
                                lSubmit = false;
                                lCount++;
                                lChangedState |= DataRowState.Added;
                            }

                            //重新初始化
                            mDBAgent.clearElement();
                            lAgrs = createParameterFromDataForSubClass(ldata , true);
                            if (lAgrs.mResult == EMHandleResult.handleOK)
                            {
                                mDBAgent.addSqlString(mDBAgent.createInsert(false) , lSubmit);
                                lExists = true;
                                lSubmit = false;
                                lCount++;
                                lChangedState |= DataRowState.Added;
                            }

                        }
                        else
                        {
                            // Without a join, a single insert is built from every DBField property
                            // except auto-identity and read-only ones.
                            HandleResult<String> lAgrs = createParameterFromData(ldata , true);
                            if (lAgrs.mResult == EMHandleResult.handleOK)
                            {
                                mDBAgent.addSqlString(mDBAgent.createInsert(false) , lSubmit);
                                lExists = true;
                                lSubmit = false;
                                lCount++;
                                lChangedState |= DataRowState.Added;
                            }
                        }
                        break;
                    case DataRowState.Deleted:
                        if (mDisableDelete) { continue; }
                        // The delete is addressed by the current values of all DBKey properties.
                        // In the joined case, a second delete built by createDeleteSecondTable
                        // follows.
                        addKeyCondition(ldata);
                        mDBAgent.addSqlString(mDBAgent.createDelete() , lSubmit);
                        if (mDBAgent.mJoinParent)
                        {
                            mDBAgent.addSqlString(mDBAgent.createDeleteSecondTable() , lSubmit);
                        }

                        lExists = true;
                        lSubmit = false;
                        lCount++;
                        lChangedState |= DataRowState.Deleted;
                        break;
                    case DataRowState.Modified:
                        if (mDisableUpdate) { continue; }
                        // Joined updates run in the opposite order to inserts. The subclass part
                        // comes first through createUpdate(false), then the parent part through
                        // createUpdate(true), and each gets its own key condition.
                        if (mDBAgent.mJoinParent)
                        {
                            //字表初始值
                            HandleResult<String> lAgrs = createParameterFromDataForSubClass(ldata , false , pSubsetName);
                            addKeyCondition(ldata);
                            if (lAgrs.mResult == EMHandleResult.handleOK)
                            {
                                HandleResult<String> lSqlt = mDBAgent.createUpdate(false);
                                if (lSqlt.mResult != EMHandleResult.handleOK)
                                {
                                    // If the subclass update text cannot be built, continue also
                                    // skips the parent update for this entity.
                                    continue;
                                }
                                mDBAgent.addSqlString(lSqlt.mValue , lSubmit);
                                lExists = true;
                                lSubmit = false;
                                lCount++;
                                lChangedState |= DataRowState.Modified;
                            }

                            //重新初始化
                            mDBAgent.clearElement();
                            lAgrs = createParameterFromDataForParentClass(ldata , false , pSubsetName);
                            addKeyCondition(ldata);
                            if (lAgrs.mResult == EMHandleResult.handleOK)
                            {
                                HandleResult<String> lSqlt = mDBAgent.createUpdate(true);
                                if (lSqlt.mResult != EMHandleResult.handleOK)
                                {
                                    // When the parent update text cannot be built, the subclass
                                    // statement appended above stays in the batch.
                                    continue;
                                }
                                mDBAgent.addSqlString(lSqlt.mValue , lSubmit);
                                lExists = true;
                                lSubmit = false;
                                lCount++;
                                lChangedState |= DataRowState.Modified;
                            }
                        }
                        else
                        {
                            addKeyCondition(ldata);
                            // When createParameterFromData reports handleCancel, no statement is
                            // appended for this entity and it is not counted.
                            HandleResult<String> lAgrs = createParameterFromData(ldata , false , pSubsetName);
                            if (lAgrs.mResult == EMHandleResult.handleOK)
                            {
                                HandleResult<String> lSqlt = mDBAgent.createUpdate(false);
                                if (lSqlt.mResult != EMHandleResult.handleOK)
                                {
                                    continue;
                                }
                                mDBAgent.addSqlString(lSqlt.mValue , lSubmit);
                                lExists = true;
                                lSubmit = false;
                                lCount++;
                                lChangedState |= DataRowState.Modified;
                            }
                        }

                        break;
                };

                // Whenever more than 1000 statements have been counted, lSubmit is set for the
                // next appended statement and the count restarts. Example: after 1001 plain
                // inserts lCount is 1001, so lSubmit becomes true and lCount becomes 0. A 1002nd
                // entity's statement is then appended with true, after which lSubmit is false
                // again. A joined insert counts two statements, so the threshold can be passed by
                // one.
                if (lCount > 1000)
                {
                    lSubmit = true;
                    lCount = 0;
                }
            }

            if (lExists)
            {
                if (mDebugMode)
                {
                    // Debug mode builds the statements but does not execute them. It reports
                    // lCount, the number counted since its last reset, as the affected count.
                    mDBAgent.affectedRecord = lCount;
                }
                else
                {
                    try
                    {
                        // disableTran is passed on to the agent together with the request to
                        // execute the batch.
                        mDBAgent.executeSqlString(true , disableTran);

                        // After a successful execution, entities still marked Deleted are removed
                        // from the caller's list, and every remaining entity has its changes
                        // committed, honouring mUseOriginalValue.
                        pEntitys.RemoveAll(deleteConfirm);

                        pEntitys.ForEach(commitStateChanged);
                    }
                    catch (Exception lError)
                    {
                        // Only the exception's message is kept. The entities keep their pending
                        // state; wrappers such as insertAllAndSubmit then roll them back.
                        return SuccessFailResult<Int32>.createFailResult(lError.Message);
                    }
                }
            }

            // The notice is raised even when no statement was built; lChangedState is then still
            // Unchanged.
            if (pRaiseEvent && eAutoDataChanged != null)
            {
                eAutoDataChanged(this , new DADataAutoChangedEventArgs(lChangedState));
            }

            return SuccessFailResult<Int32>.createSuccessResult(mDBAgent.affectedRecord);
        }

        /// <summary>
        /// 避免重复删除
        /// </summary>
        Boolean deleteConfirm(T pData)
        {
            // Predicate for RemoveAll that is true for entities whose state is Deleted, so a
            // deleted row does not stay in the list for a later submit. A null entry throws.
            if (pData == null)
            {
                throw new DBProxyException("本方法只支持从EntityBase继承的实体类");
            }
            EntityBase ltemp = (EntityBase)pData;
            if (ltemp.mRowState == DataRowState.Deleted) { return true; }
            else { return false; }
        }


        /// <summary>
        /// 自动判断主键是否存在，存在则修改，不存在则插入
        /// 如果不存在建议设置QueryKey特性，若不设置默认采取DBKey特性,一般建议存在时加上，如果不存在可以不加QueryKey特性
        /// </summary>
        public SuccessFailResult<int> autoUpdateOrInsert(T pData)
        {
            // Checks the key in the database first, then marks the entity for update or for
            // insert. The insert passes pNotCheckKeyExist as true, because the existence check has
            // just been made.
            if (mFunctions.existByKey(pData))
            {
                pData.setUpdate(true);
            }
            else
            {
                pData.setInsert(true);
            }

            return submitInternal(pData , true , String.Empty , true);
        }

        private void rollbackStateChanged(T pData)
        {
            // Method-group adapter so that List.ForEach can roll back each entity's tracked
            // changes after a failed batch.
            pData.rollbackChanged();
        }

        /// <summary>
        /// 数据保存成功
        /// </summary>
        private void commitStateChanged(T pData)
        {
            //调用父方法来提交修改
            pData.commitChanged(this.mUseOriginalValue);
        }


        #endregion






        #region **** [Internal] 数据库语句SQL生成函数 *****

        /// <summary>
        /// 生成获取数据的字段列表
        /// </summary>
        internal void addSelecFromData()
        {
            // Rebuilds the agent's select list from every writable DBField property of T and
            // registers DBOrder sort settings along the way. Example: a property Name whose
            // DBField column name is user_name selects user_name; with an empty column name it
            // selects Name.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            // clearSelect runs only when T has public properties, so a type without any leaves the
            // earlier select list in place.
            mDBAgent.clearSelect();

            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.IsDefined(typeof(DBFieldAttribute) , true) && lProp.CanWrite)
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {

                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }


                        //添加排序功能
                        if (lProp.IsDefined(typeof(DBOrderAttribute) , true))
                        {
                            DBOrderAttribute lOrderAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBOrderAttribute)) as DBOrderAttribute;
                            mDBAgent.addOrderInternal(lDBFieldName , lOrderAttr.mASC , lOrderAttr.mIndex);
                        }

                        //这个要放在最后才能给first second表添加前缀
                        if (mDBAgent.mJoinParent)
                        {
                            // In a joined query, properties declared on T's direct base type are
                            // qualified with the second object's name. All other properties stay
                            // unqualified.
                            if (lProp.DeclaringType == lType.BaseType)
                            {
                                mDBAgent.addSelect(mDBAgent.mySecondObjectName + "." + lDBFieldName);
                                continue;
                            }
                        }

                        mDBAgent.addSelect(lDBFieldName);
                    }
                }
            }
        }



        /// <summary>
        /// 按子集名称读取不同的列
        /// </summary>
        internal void addSelectFromData(String pSubsetName)
        {
            // An empty subset name falls back to the full column list. Otherwise only writable
            // DBField properties with a DBReadSubsetAttribute whose name equals pSubsetName
            // exactly, case included, are selected. A property may carry several subset
            // attributes, and break ensures it is added once.
            if (String.IsNullOrEmpty(pSubsetName))
            {
                addSelecFromData();
                return;
            }

            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            mDBAgent.clearSelect();

            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.IsDefined(typeof(DBReadSubsetAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true) && lProp.CanWrite)
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        //添加排序功能
                        if (lProp.IsDefined(typeof(DBOrderAttribute) , true))
                        {
                            DBOrderAttribute lOrderAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBOrderAttribute)) as DBOrderAttribute;
                            mDBAgent.addOrderInternal(lDBFieldName , lOrderAttr.mASC , lOrderAttr.mIndex);
                        }


                        Attribute[] lAttrArray = Attribute.GetCustomAttributes(lProp , typeof(DBReadSubsetAttribute));
                        foreach (Attribute lAtta in lAttrArray)
                        {
                            DBReadSubsetAttribute lSubsetAttr = lAtta as DBReadSubsetAttribute;
                            if (lSubsetAttr.mSubsetName == pSubsetName)
                            {
                                //这个要放在最后才能给first second表添加前缀
                                if (mDBAgent.mJoinParent && lProp.DeclaringType == lType.BaseType)
                                {
                                    mDBAgent.addSelect(mDBAgent.mySecondObjectName + "." + lDBFieldName);
                                }
                                else
                                {
                                    mDBAgent.addSelect(lDBFieldName);
                                }

                                break;
                            }
                        }

                    }

                }
            }
        }

        /// <summary>
        /// 用对象里的主键构造一个查询条件
        /// </summary>
        internal void addKeyCondition(T pData)
        {
            // Adds one Equal condition per readable DBKey property using its current value, so a
            // composite key becomes several conditions. Conditions already on the agent are kept.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.CanRead && lProp.IsDefined(typeof(DBKeyAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        mDBAgent.addCondition2(lDBFieldName , CompareType.Equal , lProp.GetValue(pData , null) , lAttr.mInfo);
                    }
                }
            }
        }

        /// <summary>
        /// 用对象里相同的列作为条件，例如用户名相同等等
        /// </summary>
        internal void addUniqueCondition(T pData , String pUniqueName = "")
        {

            // Takes the DBUnique properties whose group name matches pUniqueName without regard to
            // case and adds an Equal condition for each, using the entity's value. Several
            // properties that share a group name thus form one combined check. The default empty
            // pUniqueName matches properties with an empty group name.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }


            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.CanRead && lProp.IsDefined(typeof(DBUniqueAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBUniqueAttribute lUnqAttr = Attribute.GetCustomAttribute(lProp , typeof(DBUniqueAttribute)) as DBUniqueAttribute;
                    if (String.Compare(pUniqueName , lUnqAttr.mUniqueName , true) != 0) { continue; }

                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        mDBAgent.addCondition2(lDBFieldName , CompareType.Equal , lProp.GetValue(pData , null) , lAttr.mInfo);
                    }
                }
            }
        }

        /// <summary>
        /// 用对象里相同的列作为要显示的列
        /// </summary>
        internal void addUniqueSelect(String pUniqueName = "")
        {
            // Adds only the first writable DBUnique property of the named group to the select
            // list, then stops.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.CanWrite && lProp.IsDefined(typeof(DBUniqueAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBUniqueAttribute lUnqAttr = Attribute.GetCustomAttribute(lProp , typeof(DBUniqueAttribute)) as DBUniqueAttribute;
                    if (String.Compare(pUniqueName , lUnqAttr.mUniqueName , true) != 0) { continue; }

                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        mDBAgent.addSelect(lDBFieldName);

                        break;
                    }
                }
            }
        }



        /// <summary>
        /// 用对象里的主键作为要显示的列
        /// </summary>
        internal void addKeySelect()
        {
            // Registers only the first readable DBKey property as the key column to select. With a
            // composite key the other key columns are not added here, unlike in addKeyField.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.CanRead && lProp.IsDefined(typeof(DBKeyAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = getFieldName(lProp , lAttr);

                        mDBAgent.addKeySelect(lDBFieldName);
                        break;
                    }
                }
            }

        }

        /// <summary>
        /// 将对象里的主键加入主键字段列表
        /// </summary>
        internal void addKeyField()
        {
            // Registers every readable DBKey column with the agent. parseClassAttribute calls this
            // after setting up a parent-table join.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.CanRead && lProp.IsDefined(typeof(DBKeyAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = getFieldName(lProp , lAttr);

                        mDBAgent.addKeyField(lDBFieldName);
                    }
                }
            }

        }


        /// <summary>
        /// 用对像里的所有非主键的唯一键做判断(主要用于检查不同的主键下所填数据是否为重复的唯一键)
        /// </summary>
        internal void addUniqueExculdeKeyCondition(T pData)
        {

            // Combines an Equal condition for every DBUnique property, whatever its group name,
            // with a NotEqual condition for every DBKey property. Example: for an entity with key
            // Id 7 and unique Code A1, the conditions are Code = A1 and Id <> 7, which match
            // another row already using the same code.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }


            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.CanRead && lProp.IsDefined(typeof(DBUniqueAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        mDBAgent.addCondition2(lDBFieldName , CompareType.Equal , lProp.GetValue(pData , null) , lAttr.mInfo);
                    }
                }

                if (lProp.CanRead && lProp.IsDefined(typeof(DBKeyAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }
                        mDBAgent.addCondition2(lDBFieldName , CompareType.NotEqual , lProp.GetValue(pData , null) , lAttr.mInfo);
                    }
                }
            }

        }


        /// <summary>
        /// 给所有的属性加载查询条件,从数据对像的条件属性中来
        /// </summary>
        public void addDefindCondition(String pConditionName)
        {
            // Replaces all current conditions with those declared for pConditionName. Every
            // readable DBField property with a DBConditionAttribute whose mConditionName equals
            // pConditionName, compared case-sensitively, adds one condition. If a property has
            // several matching attributes, the first is used.
            clearCondition();
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            Boolean lFindIt = false;
            foreach (PropertyInfo lProp in lProperty)
            {
                //支持多个条件选择
                if (lProp.CanRead && lProp.IsDefined(typeof(DBConditionAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBConditionAttribute[] lConds = Attribute.GetCustomAttributes(lProp , typeof(DBConditionAttribute)) as DBConditionAttribute[];
                    if (lConds == null || lConds.Length == 0) { continue; }
                    DBConditionAttribute lConditionAttr = lConds.FirstOrDefault(p1 => p1.mConditionName.Equals(pConditionName));
                    if (lConditionAttr == null) { continue; }

                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        // In a joined query every column is qualified. Base-declared properties
                        // get the second object's name and the rest get the main object name, so a
                        // column name that exists in both tables stays unambiguous.
                        if (mDBAgent.mJoinParent)
                        {
                            if (lProp.DeclaringType == lType.BaseType)
                            {
                                lDBFieldName = mDBAgent.mySecondObjectName + "." + lDBFieldName;
                            }
                            else
                            {
                                lDBFieldName = mDBAgent.objectName + "." + lDBFieldName;
                            }
                        }


                        switch (lConditionAttr.mCompareType)
                        {
                            case CompareType.Between:
                            case CompareType.NotBetween:
                                // Between takes its lower bound from mCondition and its upper
                                // bound from mConditionFellow for the same property; NotBetween
                                // takes the same bounds and keeps the rows outside them.
                                if (lConditionAttr.mCompareType == CompareType.NotBetween)
                                    mDBAgent.addNotBetweenCondition3(lDBFieldName , lProp.GetValue(mCondition , null) , lProp.GetValue(mConditionFellow , null) , LogicType.And , false);
                                else
                                    mDBAgent.addBetweenCondition3(lDBFieldName , lProp.GetValue(mCondition , null) , lProp.GetValue(mConditionFellow , null) , LogicType.And , false);
                                lFindIt = true;
                                break;
                            default:
                                // A fixed mValue on the attribute takes precedence over the
                                // condition block. With an empty mValue, the value comes from the
                                // same property of mCondition. Example: an Equal condition on
                                // Status with no mValue filters on mCondition.Status.
                                if (String.IsNullOrEmpty(lConditionAttr.mValue))
                                {
                                    mDBAgent.addCondition2(lDBFieldName , lConditionAttr.mCompareType , lProp.GetValue(mCondition , null) , lAttr.mInfo);
                                    lFindIt = true;
                                }
                                else
                                {
                                    mDBAgent.addCondition2(lDBFieldName , lConditionAttr.mCompareType , lConditionAttr.mValue , lAttr.mInfo);
                                    lFindIt = true;
                                }
                                break;
                        }
                    }
                }
            }


            // Fallback used when no attribute matched. pConditionName is taken as a case-sensitive
            // property name, and if that is a readable DBField property, an Equal condition on its
            // mCondition value is added. Example: addDefindCondition("Status") with no condition
            // named Status filters on mCondition.Status.
            if (!lFindIt)
            {
                PropertyInfo lProp = lType.GetProperty(pConditionName);
                if (lProp != null && lProp.CanRead && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        if (mDBAgent.mJoinParent)
                        {
                            if (lProp.DeclaringType == lType.BaseType)
                            {
                                lDBFieldName = mDBAgent.mySecondObjectName + "." + lDBFieldName;
                            }
                            else
                            {
                                lDBFieldName = mDBAgent.objectName + "." + lDBFieldName;
                            }
                        }

                        mDBAgent.addCondition2(lDBFieldName , CompareType.Equal , lProp.GetValue(mCondition , null) , lAttr.mInfo);
                    }
                }
            }
        }

        /// <summary>
        /// Adds one value parameter to the agent for each readable DBField property. For inserts
        /// every such property is added, keys included. For updates, keys and insert-only fields
        /// are left out, an optional update subset narrows the set, and with mUseOriginalValue
        /// unchanged values are skipped. DB-function fields send their expression instead of the
        /// property value.
        /// </summary>
        internal HandleResult<String> createParameterFromData(T pData , bool pInsert , String pSubsetName = "")
        {
            HandleResult<String> lResult = new HandleResult<string>(EMHandleResult.handleCancel);

            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                // Without public properties the result is handleCancel and no parameters are added.
                return lResult;
            }




            foreach (PropertyInfo lProp in lProperty)
            {
                //这里将自增加主键过滤掉了
                if (lProp.IsDefined(typeof(DBFieldAttribute) , true) && lProp.CanRead)
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        // Auto-identity and read-only columns never appear in an insert or an
                        // update.
                        if (lAttr.mAutoIdentity || lAttr.mReadonly)
                        {
                            continue;
                        }

                        if (pInsert)
                        {
                            if (lAttr.mIsDBFunction)
                            {
                                mDBAgent.addValueParamterWithInternal(
                                    lDBFieldName ,
                                    lAttr.mDBFunctionExpression ,
                                    lProp.PropertyType ,
                                    lAttr ,
                                    EMParameterType.DBFunction);
                            }
                            else
                            {
                                mDBAgent.addValueParamterWithInternal(
                                    lDBFieldName ,
                                    lProp.GetValue(pData , null) ,
                                    lProp.PropertyType ,
                                    lAttr ,
                                    EMParameterType.normal);
                            }
                        }
                        else
                        {
                            //非插入模式的参数添加方式，非主键，非插入字段可加入
                            if (!(lProp.IsDefined(typeof(DBKeyAttribute) , true) || lAttr.mInsertonly))
                            {
                                //如果有子集更新，那么读入子集
                                if (!String.IsNullOrEmpty(pSubsetName))
                                {
                                    if (!lProp.IsDefined(typeof(DBUpdateSubsetAttribute) , true))
                                    {
                                        continue;
                                    }

                                    DBUpdateSubsetAttribute lUpdateAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBUpdateSubsetAttribute)) as DBUpdateSubsetAttribute;
                                    if (lUpdateAttr == null || String.Compare(pSubsetName , lUpdateAttr.mSubsetUpdateName , true) != 0)
                                    {
                                        continue;
                                    }
                                }

                                //函数设置替换属性值的处理
                                if (lAttr.mIsDBFunction)
                                {
                                    mDBAgent.addValueParamterWithInternal(
                                        lDBFieldName ,
                                        lAttr.mDBFunctionExpression ,
                                        lProp.PropertyType ,
                                        lAttr ,
                                        EMParameterType.DBFunction);
                                }
                                else
                                {
                                    // With mUseOriginalValue, and unless the field opts out with
                                    // mNotCheckOriginalValue, a value equal to the one loaded from
                                    // the database is not sent. Example: Name loaded as A and
                                    // still A is skipped, and changed to B it is sent. Null on
                                    // both sides is skipped; null on one side only is sent.
                                    // Without an _OriginalData copy, every value is sent.
                                    if (mUseOriginalValue && !lAttr.mNotCheckOriginalValue)
                                    {
                                        if (pData._OriginalData != null)
                                        {
                                            Object leftValue = lProp.GetValue(pData , null);
                                            Object rightValue = lProp.GetValue(pData._OriginalData , null);

                                            if (leftValue == null && rightValue == null)
                                            {
                                                continue;
                                            }

                                            if (leftValue != null && rightValue != null)
                                            {
                                                // Equals compares boxed values by content, so two
                                                // separately boxed 5s count as unchanged.
                                                if (leftValue.Equals(rightValue) || leftValue == rightValue)
                                                {
                                                    continue;
                                                }
                                            }
                                        }
                                    }

                                    mDBAgent.addValueParamterWithInternal(
                                        lDBFieldName ,
                                        lProp.GetValue(pData , null) ,
                                        lProp.PropertyType ,
                                        lAttr ,
                                        EMParameterType.normal);
                                }

                            }
                        }

                    }
                }
            }

            // The result is success only when at least one parameter was added. An update with
            // nothing changed produces handleCancel and no statement.
            if (mDBAgent.parameters != null && mDBAgent.parameters.Count > 0)
            {
                lResult.mResult = EMHandleResult.handleOK;
            }

            return lResult;
        }


        /// <summary>
        /// Builds the parameters for the subclass table of a joined entity. For inserts it takes
        /// key properties and properties not declared on T's direct base type, so the child row
        /// carries the key. For updates it takes only non-key properties that are not declared on
        /// the base type. Unlike createParameterFromData, mNotCheckOriginalValue is not read when
        /// comparing with original values.
        /// </summary>
        internal HandleResult<String> createParameterFromDataForSubClass(T pData , bool pInsert , String pSubsetName = "")
        {
            HandleResult<String> lResult = new HandleResult<string>(EMHandleResult.handleCancel);

            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                // The result is handleCancel when T has no public properties.
                return lResult;
            }




            foreach (PropertyInfo lProp in lProperty)
            {
                //这里将自增加主键过滤掉了
                if (lProp.IsDefined(typeof(DBFieldAttribute) , true) && lProp.CanRead)
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        if (lAttr.mAutoIdentity || lAttr.mReadonly)
                        {
                            continue;
                        }

                        if (pInsert)
                        {
                            // Skips a property only when it is not a key and is declared on the
                            // direct base type. Example: a base-declared Id key is kept, a
                            // base-declared Name is skipped, and a subclass-declared Extra is
                            // kept.
                            if (!(lProp.IsDefined(typeof(DBKeyAttribute) , true) || lProp.DeclaringType != lType.BaseType))
                            {
                                continue;
                            }

                            if (lAttr.mIsDBFunction)
                            {
                                mDBAgent.addValueParamterWithInternal(
                                    lDBFieldName ,
                                    lAttr.mDBFunctionExpression ,
                                    lProp.PropertyType ,
                                    lAttr ,
                                    EMParameterType.DBFunction);
                            }
                            else
                            {
                                mDBAgent.addValueParamterWithInternal(
                                    lDBFieldName ,
                                    lProp.GetValue(pData , null) ,
                                    lProp.PropertyType ,
                                    lAttr ,
                                    EMParameterType.normal);
                            }
                        }
                        else
                        {
                            //非插入模式的参数添加方式，非主键，非插入字段可加入
                            if (!(lProp.IsDefined(typeof(DBKeyAttribute) , true) || lAttr.mInsertonly))
                            {
                                //如果有子集更新，那么读入子集
                                if (!String.IsNullOrEmpty(pSubsetName))
                                {
                                    if (!lProp.IsDefined(typeof(DBUpdateSubsetAttribute) , true))
                                    {
                                        continue;
                                    }

                                    DBUpdateSubsetAttribute lUpdateAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBUpdateSubsetAttribute)) as DBUpdateSubsetAttribute;
                                    if (lUpdateAttr == null || String.Compare(pSubsetName , lUpdateAttr.mSubsetUpdateName , true) != 0)
                                    {
                                        continue;
                                    }
                                }

                                // Updates leave base-declared properties to
                                // createParameterFromDataForParentClass, which builds the parent
                                // table's part.
                                if (lProp.DeclaringType == lType.BaseType)
                                {
                                    continue;
                                }


                                //函数设置替换属性值的处理
                                if (lAttr.mIsDBFunction)
                                {
                                    mDBAgent.addValueParamterWithInternal(
                                        lDBFieldName ,
                                        lAttr.mDBFunctionExpression ,
                                        lProp.PropertyType ,
                                        lAttr ,
                                        EMParameterType.DBFunction);
                                }
                                else
                                {
                                    if (mUseOriginalValue)
                                    {
                                        if (pData._OriginalData != null)
                                        {
                                            Object leftValue = lProp.GetValue(pData , null);
                                            Object rightValue = lProp.GetValue(pData._OriginalData , null);

                                            if (leftValue == null && rightValue == null)
                                            {
                                                continue;
                                            }

                                            if (leftValue != null && rightValue != null)
                                            {
                                                if (leftValue.Equals(rightValue) || leftValue == rightValue)
                                                {
                                                    continue;
                                                }
                                            }
                                        }
                                    }

                                    mDBAgent.addValueParamterWithInternal(
                                        lDBFieldName ,
                                        lProp.GetValue(pData , null) ,
                                        lProp.PropertyType ,
                                        lAttr ,
                                        EMParameterType.normal);
                                }

                            }
                        }

                    }
                }
            }

            if (mDBAgent.parameters != null && mDBAgent.parameters.Count > 0)
            {
                lResult.mResult = EMHandleResult.handleOK;
            }

            return lResult;
        }


        /// <summary>
        /// Builds the parameters for the parent table of a joined entity from properties whose
        /// DeclaringType is exactly T's direct base type. Properties of T itself, or inherited from
        /// further up the hierarchy, are skipped. Insert and update rules otherwise follow
        /// createParameterFromData, likewise without the mNotCheckOriginalValue opt-out.
        /// </summary>
        internal HandleResult<String> createParameterFromDataForParentClass(T pData , bool pInsert , String pSubsetName = "")
        {
            HandleResult<String> lResult = new HandleResult<string>(EMHandleResult.handleCancel);

            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                // The result is handleCancel when T has no public properties.
                return lResult;
            }




            foreach (PropertyInfo lProp in lProperty)
            {
                //这里将自增加主键过滤掉了
                if (lProp.IsDefined(typeof(DBFieldAttribute) , true) && lProp.CanRead)
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }

                        if (lAttr.mAutoIdentity || lAttr.mReadonly)
                        {
                            continue;
                        }

                        //忽略子集的属性
                        if (lProp.DeclaringType != lType.BaseType)
                        {
                            continue;
                        }


                        if (pInsert)
                        {
                            if (lAttr.mIsDBFunction)
                            {
                                mDBAgent.addValueParamterWithInternal(
                                    lDBFieldName ,
                                    lAttr.mDBFunctionExpression ,
                                    lProp.PropertyType ,
                                    lAttr ,
                                    EMParameterType.DBFunction);
                            }
                            else
                            {
                                mDBAgent.addValueParamterWithInternal(
                                    lDBFieldName ,
                                    lProp.GetValue(pData , null) ,
                                    lProp.PropertyType ,
                                    lAttr ,
                                    EMParameterType.normal);
                            }
                        }
                        else
                        {
                            //非插入模式的参数添加方式，非主键，非插入字段可加入
                            if (!(lProp.IsDefined(typeof(DBKeyAttribute) , true) || lAttr.mInsertonly))
                            {
                                //如果有子集更新，那么读入子集
                                if (!String.IsNullOrEmpty(pSubsetName))
                                {
                                    if (!lProp.IsDefined(typeof(DBUpdateSubsetAttribute) , true))
                                    {
                                        continue;
                                    }

                                    DBUpdateSubsetAttribute lUpdateAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBUpdateSubsetAttribute)) as DBUpdateSubsetAttribute;
                                    if (lUpdateAttr == null || String.Compare(pSubsetName , lUpdateAttr.mSubsetUpdateName , true) != 0)
                                    {
                                        continue;
                                    }
                                }

                                //函数设置替换属性值的处理
                                if (lAttr.mIsDBFunction)
                                {
                                    mDBAgent.addValueParamterWithInternal(
                                        lDBFieldName ,
                                        lAttr.mDBFunctionExpression ,
                                        lProp.PropertyType ,
                                        lAttr ,
                                        EMParameterType.DBFunction);
                                }
                                else
                                {
                                    if (mUseOriginalValue)
                                    {
                                        if (pData._OriginalData != null)
                                        {
                                            Object leftValue = lProp.GetValue(pData , null);
                                            Object rightValue = lProp.GetValue(pData._OriginalData , null);

                                            if (leftValue == null && rightValue == null)
                                            {
                                                continue;
                                            }

                                            if (leftValue != null && rightValue != null)
                                            {
                                                if (leftValue.Equals(rightValue) || leftValue == rightValue)
                                                {
                                                    continue;
                                                }
                                            }
                                        }
                                    }

                                    mDBAgent.addValueParamterWithInternal(
                                        lDBFieldName ,
                                        lProp.GetValue(pData , null) ,
                                        lProp.PropertyType ,
                                        lAttr ,
                                        EMParameterType.normal);
                                }

                            }
                        }

                    }
                }
            }

            if (mDBAgent.parameters != null && mDBAgent.parameters.Count > 0)
            {
                lResult.mResult = EMHandleResult.handleOK;
            }

            return lResult;
        }

        /// <summary>
        /// 创建同名的数据列
        /// </summary>
        internal void createMultiUpdateParameter(String pMultiUpdateName)
        {
            // Adds value parameters for the DBUpdateMulti properties of a group. Values come from
            // _DefaultData rather than from a passed entity, so one set of values can be applied
            // to many rows. Keys, auto-identity, insert-only and read-only fields are excluded. An
            // empty pMultiUpdateName takes every DBUpdateMulti property; otherwise the group name
            // is compared without regard to case. _DefaultData must be set first, because reading
            // an instance property from null throws.
            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                return;
            }

            foreach (PropertyInfo lProp in lProperty)
            {
                //这里将自增加主键过滤掉了
                if (lProp.CanRead && lProp.IsDefined(typeof(DBFieldAttribute) , true) && lProp.IsDefined(typeof(DBUpdateMultiAttribute) , true) && (!lProp.IsDefined(typeof(DBKeyAttribute) , true)))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    DBUpdateMultiAttribute lUpdateMultiAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBUpdateMultiAttribute)) as DBUpdateMultiAttribute;
                    if (lAttr != null && !lAttr.mAutoIdentity && !lAttr.mInsertonly && !lAttr.mReadonly && lUpdateMultiAttr != null && (String.IsNullOrEmpty(pMultiUpdateName) || String.Equals(lUpdateMultiAttr.mMultiUpdateName , pMultiUpdateName , StringComparison.OrdinalIgnoreCase)))
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }
                        if (lAttr.mIsDBFunction)
                        {
                            mDBAgent.addValueParamterWithInternal(
                                lDBFieldName ,
                                lAttr.mDBFunctionExpression ,
                                lProp.PropertyType ,
                                lAttr ,
                                EMParameterType.DBFunction);
                        }
                        else
                        {
                            //注意默认的DefaultData的值会存储在这个值里
                            mDBAgent.addValueParamterWithInternal(
                                lDBFieldName ,
                                lProp.GetValue(_DefaultData , null) ,
                                lProp.PropertyType ,
                                lAttr ,
                                EMParameterType.normal);
                        }
                    }
                }
            }
        }


        /// <summary>
        /// 从数据对像中读取完整信息
        /// </summary>
        internal T loadFromReader(IDataReader reader , Int32 row)
        {
            // Builds one entity from the reader's current row. First it looks for a property
            // marked both DBDataCreator and DBField; if that column is not null, the entity is
            // recreated through getEmptyData with the column value, so an override can return a
            // derived type. Then every DBField property whose column is not null is assigned.
            // Every DBField column must exist in the reader, because GetOrdinal is called for each
            // one.
            T lData = getEmptyData();
            if (mUseOriginalValue)
            {
                // With mUseOriginalValue, a second blank entity stores the loaded values as
                // _OriginalData, which the update paths compare against.
                lData._OriginalData = (EntityBase)getEmptyData();
            }


            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                throw new Exception("数据类型不对,无法从数据库读取值");
            }


            Object lObject = null;

            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.IsDefined(typeof(DBDataCreatorAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = getFieldName(lProp , lAttr);
                        if (!reader.IsDBNull(reader.GetOrdinal(lDBFieldName)))
                        {
                            lObject = reader.GetValue(reader.GetOrdinal(lDBFieldName));
                        }
                    }

                    // The search stops at the first DBDataCreator property, even when its column
                    // is null.
                    break;
                }

            }

            // A creator value replaces both the blank entity and the original copy built above.
            if (lObject != null)
            {
                lData = getEmptyData(lObject);
                if (mUseOriginalValue)
                {
                    lData._OriginalData = (EntityBase)getEmptyData(lObject);
                }


                lType = typeof(T);
                lProperty = lType.GetProperties();
                if (lProperty == null || lProperty.Length == 0)
                {
                    throw new Exception("数据类型不对,无法从数据库读取值");
                }
            }


            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }



                        // Null columns are not assigned, so those properties keep whatever value
                        // getEmptyData gave them.
                        if (!reader.IsDBNull(reader.GetOrdinal(lDBFieldName)))
                        {
                            setValueInternal(lData , lProp , reader , lDBFieldName);
                        }



                    }
                }

            }


            // Loaded rows start as Unchanged, which submitInternal treats as nothing to do. The
            // row index records the reader position passed in by the caller.
            lData.mRowIndex = row;
            lData.mRowState = DataRowState.Unchanged;
            if (mUseOriginalValue)
            {
                lData._OriginalData.mRowIndex = row;
                lData._OriginalData.mRowState = DataRowState.Unchanged;
            }



            return lData;
        }

        /// <summary>
        /// Converts the raw column value to the property's numeric or char type before assigning
        /// it, because a provider may return another type. For example, a decimal column read into
        /// a double property would otherwise be rejected by SetValue. Convert throws
        /// OverflowException when the value does not fit, such as 70000 into a short. Nullable
        /// targets use the same conversion, because the caller has already filtered out DBNull.
        /// </summary>
        private void setValueInternal(T pData , PropertyInfo p , IDataReader reader , String pFieldName)
        {
            Object lValue = reader.GetValue(reader.GetOrdinal(pFieldName));

            //直接赋值不行，因为有实际赋值时的格式转换
            if (p.PropertyType == typeof(double) || p.PropertyType == typeof(double?))
            {
                lValue = Convert.ToDouble(lValue);
            }
            else if (p.PropertyType == typeof(Single) || p.PropertyType == typeof(Single?))
            {
                lValue = Convert.ToSingle(lValue);
            }
            else if (p.PropertyType == typeof(char) || p.PropertyType == typeof(char?))
            {
                lValue = Convert.ToChar(lValue);
            }
            else if (p.PropertyType == typeof(decimal) || p.PropertyType == typeof(decimal?))
            {
                lValue = Convert.ToDecimal(lValue);
            }
            else if (p.PropertyType == typeof(short) || p.PropertyType == typeof(short?))
            {
                lValue = Convert.ToInt16(lValue);
            }
            else if (p.PropertyType == typeof(int) || p.PropertyType == typeof(int?))
            {
                lValue = Convert.ToInt32(lValue);
            }
            else if (p.PropertyType == typeof(long) || p.PropertyType == typeof(long?))
            {
                lValue = Convert.ToInt64(lValue);
            }
            else if (p.PropertyType == typeof(ushort) || p.PropertyType == typeof(ushort?))
            {
                lValue = Convert.ToUInt16(lValue);
            }
            else if (p.PropertyType == typeof(uint) || p.PropertyType == typeof(uint?))
            {
                lValue = Convert.ToUInt32(lValue);
            }
            else if (p.PropertyType == typeof(byte) || p.PropertyType == typeof(byte?))
            {
                lValue = Convert.ToByte(lValue);
            }

            // Types without a Convert branch, such as string or DateTime, are assigned
            // directly. Their database type must already match.
            p.SetValue(pData , lValue , null);
            // The original copy gets the same converted value, so a freshly loaded entity compares
            // equal to its original field by field.
            if (mUseOriginalValue)
            {
                p.SetValue(pData._OriginalData , lValue , null);
            }
        }

        /// <summary>
        /// Column name rule used throughout: the attribute's mDBFiledName, or the property name
        /// when that is null or empty.
        /// </summary>
        private String getFieldName(PropertyInfo pPropertyInfo , DBFieldAttribute pAttr)
        {
            String lDBFieldName = pAttr.mDBFiledName;
            if (String.IsNullOrEmpty(lDBFieldName))
            {
                lDBFieldName = pPropertyInfo.Name;
            }
            return lDBFieldName;
        }

        /// <summary>
        /// 从数据对像中读取子集的信息
        /// </summary>
        internal T loadFromReader(IDataReader reader , Int32 row , String pSubsetName)
        {
            // Subset read that fills only properties in the named DBReadSubsetAttribute group,
            // matched case-sensitively, so it pairs with addSelectFromData for the same name.
            // Other properties keep their blank values. Unlike the full read, it always creates
            // the entity through getEmptyData without an argument and ignores any DBDataCreator
            // column.
            if (String.IsNullOrEmpty(pSubsetName))
            {
                return loadFromReader(reader , row);
            }

            T lData = getEmptyData();
            if (mUseOriginalValue)
            {
                lData._OriginalData = (EntityBase)getEmptyData();
            }


            Type lType = typeof(T);
            PropertyInfo[] lProperty = lType.GetProperties();
            if (lProperty == null || lProperty.Length == 0)
            {
                throw new Exception("数据类型不对,无法从数据库读取值");
            }




            foreach (PropertyInfo lProp in lProperty)
            {
                if (lProp.IsDefined(typeof(DBReadSubsetAttribute) , true) && lProp.IsDefined(typeof(DBFieldAttribute) , true))
                {
                    DBFieldAttribute lAttr = System.Attribute.GetCustomAttribute(lProp , typeof(DBFieldAttribute)) as DBFieldAttribute;
                    if (lAttr != null)
                    {
                        String lDBFieldName = lAttr.mDBFiledName;
                        if (String.IsNullOrEmpty(lDBFieldName))
                        {
                            lDBFieldName = lProp.Name;
                        }
                        Attribute[] lAttrArray = Attribute.GetCustomAttributes(lProp , typeof(DBReadSubsetAttribute));
                        foreach (Attribute lAtta in lAttrArray)
                        {
                            DBReadSubsetAttribute lSubsetAttr = lAtta as DBReadSubsetAttribute;
                            if (lSubsetAttr.mSubsetName == pSubsetName)
                            {
                                if (!reader.IsDBNull(reader.GetOrdinal(lDBFieldName)))
                                {
                                    setValueInternal(lData , lProp , reader , lDBFieldName);
                                }

                                break;
                            }
                        }
                    }
                }

            }


            lData.mRowIndex = row;
            lData.mRowState = DataRowState.Unchanged;
            if (mUseOriginalValue)
            {
                lData._OriginalData.mRowIndex = row;
                lData._OriginalData.mRowState = DataRowState.Unchanged;
            }


            return lData;
        }

        #endregion






        /// <summary>
        /// 获取一个新的空白数据
        /// </summary>
        public virtual T getEmptyData(Object pCreaterType = null)
        {
            // Factory for every entity this class creates: condition blocks, default data and
            // loaded rows. The base version ignores pCreaterType and returns new T(). Subclasses
            // can override it to return a derived entity based on the creator value passed by
            // loadFromReader or createDefaultData.
            return new T();
        }


        #region **** SQL工厂函数 ****

        /// <summary>
        /// 按数据库类型获取数据库操作功能对像
        /// </summary>
        protected DBArmorFunction<T> getArmorFunctionObject(SupportDb e1)
        {
            // Maps the database type to its function set. oleDb and access share the OleDb
            // implementation; sqlServer and every other value use the SQL Server one.
            switch (e1)
            {
                case SupportDb.oleDb:
                    return new OleDBArmorFunction<T>(this);
                case SupportDb.sqlServer:
                    return new SqlDBArmorFunction<T>(this);
                case SupportDb.access:
                    return new OleDBArmorFunction<T>(this);
                default:
                    return new SqlDBArmorFunction<T>(this);
            }
        }


        /// <summary>
        /// 获取统计对像
        /// </summary>
        protected DBArmorStatistics<T> getDBArmorStatistics(SupportDb e1)
        {
            // Every database type gets the SQL Server statistics object.
            SupportDb e = e1;
            switch (e1)
            {
                default:
                    return new SqlDBArmorStatistics<T>(this);
            }
        }


        #endregion

        #region **** 构造函数 ****


        /// <summary>
        /// Objects whose assemblies searchLink scans in addition to the default ones. Only the
        /// constructor that takes pSearchObject sets this.
        /// </summary>
        private List<object> _SearchObject = null;


        /// <summary>
        /// 构造函数(强名称验证)
        /// </summary>
        public DbArmorBase(Boolean pDefault)
        {
            // Every other constructor chains to this one, so the strong-name check runs before any
            // setup. A failed check throws SecurityException before any agent is created.
            if (!MyStrongNamePermission.strongNamePermission())
            {
                throw new System.Security.SecurityException("强名称验证无效");
            }
        }

        /// <summary>
        /// 采用默认的SqlServer数据库类型创建，不建立连接
        /// </summary>
        protected DbArmorBase() :this(true)
        {            
            // Protected default constructor. It builds the SQL Server function, output, statistics
            // and agent objects and parses T's attributes, but sets up no connection manager;
            // createConnectionManager can supply one later.
            mDBType = SupportDb.sqlServer;
            mFunctions = getArmorFunctionObject(mDBType);
            mOutput = new DBOutput<T>(this);
            mStatistics = getDBArmorStatistics(mDBType);
            mDBAgent = DBAgentFactory.getDBAgent(mDBType);
            parseClassAttribute();

        }

        /// <summary>
        /// 构造函数【手工连接模式】
        /// </summary>
        public DbArmorBase(SupportDb currentDBType , String pConnectionString):this(true)
        {
            // The agent must exist before createConnectionManager is called on it.
            // parseClassAttribute comes after both, because it writes the table name and join
            // settings into the agent.
            mDBType = currentDBType;
            mFunctions = getArmorFunctionObject(mDBType);
            mOutput = new DBOutput<T>(this);
            mStatistics = getDBArmorStatistics(mDBType);
            mDBAgent = DBAgentFactory.getDBAgent(mDBType);

            mDBAgent.createConnectionManager(mDBType , pConnectionString);
            parseClassAttribute();
        }


        public DbArmorBase(SupportDb currentDBType , String pConnectionString , Boolean pSearchLink , List<object> pSearchObject = null)
            : this(currentDBType , pConnectionString)
        {
            // With pSearchLink, link types are searched during construction and later calls reuse
            // the cached list. pSearchObject is kept only in that case.
            if (pSearchLink)
            {
                _SearchObject = pSearchObject;
                searchLink();
            }
        }


        /// <summary>
        /// 构造函数【远程访问本地模式】
        /// </summary>
        public DbArmorBase(SupportDb currentDBType , IDbConnection pConnection):this(true)
        {
            // The IDbConnection is cast to DbConnection, so any other implementation throws
            // InvalidCastException.
            mDBType = currentDBType;
            mFunctions = getArmorFunctionObject(mDBType);
            mOutput = new DBOutput<T>(this);
            mStatistics = getDBArmorStatistics(mDBType);
            mDBAgent = DBAgentFactory.getDBAgent(mDBType);

            mDBAgent.createConnectionManager(currentDBType , (DbConnection)pConnection);
            parseClassAttribute();
        }

        #endregion

        #region **** 在泛型里解读特性 ****


        /// <summary>
        /// 解释类型的特性，主要围绕表名，是否禁止等动作
        /// </summary>
        protected void parseClassAttribute(Boolean pCheckHerit = false)
        {
            // Reads T's class attributes. DBViewAttribute makes the armor a read-only view,
            // turning off insert, update, delete and original-value tracking. DBTableAttribute
            // sets the table name, enables all writes and takes mUseOriginalValue from the
            // attribute, and its mJoinParent setting joins to the table named on T's base type.
            // When neither is found on T itself, the method runs once more with inheritance
            // enabled; that second call does not recurse again.
            Type lType = typeof(T);

            // The view attribute is tested first, so a type that carries both attributes is
            // treated as a view.
            if (lType.IsDefined(typeof(DBViewAttribute) , pCheckHerit))
            {
                //只读属性
                Object[] lAttrArray = lType.GetCustomAttributes(typeof(DBViewAttribute) , true);
                if (lAttrArray.Length != 0)
                {
                    DBViewAttribute lAttr = lAttrArray[0] as DBViewAttribute;
                    mTableName = lAttr.mTableName;
                    mDBAgent.objectName = mTableName;
                    mDisableInsert = true;
                    mDisableUpdate = true;
                    mDisableDelete = true;
                    mUseOriginalValue = false;
                    mIsDBView = true;
                }
            }

            else if (lType.IsDefined(typeof(DBTableAttribute) , pCheckHerit))
            {
                //当表明前加名称
                Object[] lAttrArray = lType.GetCustomAttributes(typeof(DBTableAttribute) , true);
                if (lAttrArray.Length != 0)
                {
                    DBTableAttribute lAttr = lAttrArray[0] as DBTableAttribute;
                    mTableName = lAttr.mTableName;
                    mDBAgent.objectName = mTableName;
                    mDisableInsert = false;
                    mDisableUpdate = false;
                    mDisableDelete = false;
                    mUseOriginalValue = lAttr.mUseOriginalValue;
                    mIsDBView = false;

                    if (lAttr.mJoinParent)
                    {
                        // The join is configured only when T's direct base type, or one of its
                        // ancestors, carries a DBTableAttribute. Otherwise the entity keeps
                        // working as a single table, even though mJoinParent is set.
                        HandleResult<String> liResult = paraseParentClass(lType.BaseType);

                        if (liResult.mResult == EMHandleResult.handleOK)
                        {
                            mDBAgent.setJoin(lAttr.mJoinParent , liResult.mValue , lAttr.mJoinTarget);
                            // Key fields are registered with the agent only in the join case.
                            addKeyField();
                        }
                    }
                }

            }
            else
            {
                //递归到继承类判断，直到找到名称，但排除对象基类
                if (pCheckHerit == false)
                {
                    parseClassAttribute(true);
                }
            }
        }

        /// <summary>
        /// Returns handleOK and the table name from the first DBTableAttribute found on pType or
        /// its ancestors.
        /// </summary>
        protected HandleResult<String> paraseParentClass(Type pType)
        {
            if (pType.IsDefined(typeof(DBTableAttribute) , true))
            {
                //当表明前加名称
                Object[] lAttrArray = pType.GetCustomAttributes(typeof(DBTableAttribute) , true);
                if (lAttrArray.Length != 0)
                {
                    DBTableAttribute lAttr = lAttrArray[0] as DBTableAttribute;
                    String lTableName = lAttr.mTableName;
                    return new HandleResult<String>(EMHandleResult.handleOK , lTableName);
                }
            }

            // Without a table attribute, handleFail is returned and the join is not configured.
            return new HandleResult<String>(EMHandleResult.handleFail);
        }

        #endregion

        /// <summary>
        /// 是否已经释放
        /// </summary>
        private Boolean _disposed = false;


        /// <summary>
        /// 强名称公钥
        /// </summary>
        String _publicKey =
            "0024000004800000940000000602000000240000525341310004000001000100ddf92244c726a498374b033ab3eecd236708a4a7c8840a266f4b7442c703aa9802431feb24911f883fb374cdfefee9d831130558b07a9b7e12ffdb6cd2856b87e73330838979cb1eb2b0f83fb10f25d711f331dbedf92a9a5c614480fe918cfd39a7926a62555def8cb3bda39f2639d99a86bef8f4836a877449bff2626192af";

        #region IDisposable Members

        ~DbArmorBase()
        {
            // The garbage collector runs this only when Dispose was not called. It passes false,
            // so managed members are not disposed and only the references are cleared.
            Dispose(false);
        }

        /// <summary>
        /// 释放
        /// </summary>
        public void Dispose()
        {
            // Disposes managed members and then suppresses finalization, since nothing is left for
            // the finalizer to do.
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// 释放用户使用的资源
        /// </summary>
        protected virtual void Dispose(Boolean pDisposing)
        {
            // Repeated calls return at once. _disposed is set in finally, so even a disposal that
            // throws is not repeated.
            if (_disposed) { return; }
            try
            {
                // Managed objects are disposed only on the Dispose path; when called from the
                // finalizer they may already have been finalized.
                if (pDisposing)
                {
                    //释放数据库对像
                    if (mDBAgent != null) { mDBAgent.Dispose(); }

                    //释放列表
                    if (_LinkObject != null) { _LinkObject.Clear(); }

                    //释放条件对象
                    if (_Condition1 != null) { _Condition1.Dispose(); }

                    //释放条件对象
                    if (_ConditionFellow != null) { _ConditionFellow.Dispose(); }


                    //释放默认对象
                    if (_DefaultData != null) { _DefaultData.Dispose(); }

                    //释放列列表
                    if (mDefaultList != null) { mDefaultList.Dispose(); }
                }


                //设置为空
                mDefaultList = null;
                // The fields are cleared on both paths, so members that read mDBAgent or
                // mFunctions without a check throw NullReferenceException afterwards.
                _DefaultData = default(T);
                mFunctions = null;
                mDBAgent = null;
                _LinkObject = null;
                mStatistics = null;
                mOutput = null;
                _Condition1 = default(T);
                _ConditionFellow = default(T);
            }
            finally
            {
                _disposed = true;
            }
        }

        public YesNoResult tableExist()
        {
            // Checks, through the agent, for the table named by mTableName.
            return tableExist(mTableName);
        }

        public YesNoResult tableExist(String pTableName)
        {
            return mDBAgent.tableExist(pTableName);
        }

        #endregion



    }
}
