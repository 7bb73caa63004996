/*
 * Sets up an armor object for entity type T. Each public constructor first runs the parameterless
 * check constructor. It then builds the function set, output, statistics and a database agent for
 * the chosen database type, and gives the agent either a connection string or an existing
 * connection. Last, it reads T's view or table attribute, which sets the object name the agent
 * works on and decides whether insert, update and delete are allowed; a view turns all three off.
 * A table attribute that asks to join its parent also reads the base class's table name and sets
 * up a join on the agent.
 */
using System;
using System.Data;
using System.Collections.Generic;
using System.Reflection;
using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy.DBArmor
{
    public partial class DbArmorBase<T> : IDisposable, IDBLink where T : EntityBase, new()
    {
        /// <summary>
        /// 当前支持的数据库类型
        /// </summary>
        protected SupportDb m_currentDBType=SupportDb.sqlServer;
        /// <summary>
        /// 构造方法
        /// </summary>
        /// <param name="currentDBType"></param>
        /// <param name="pConnectionString"></param>
        public DbArmorBase(SupportDb currentDBType,string pConnectionString):this()
        {
            // The agent must exist before parseClassAttribute runs, because that method writes
            // mDBAgent.objectName directly. The functions, output and statistics are built from
            // the same database type, so they match the agent.
            m_currentDBType = currentDBType;
            mFunctions = getArmorFunctionObject(m_currentDBType);
            mOutput = new DBOutput<T>(this);
            mStatistics = getDBArmorStatistics(m_currentDBType);
            mDBAgent = DBAgentFactory.getDBAgent(m_currentDBType);
            mDBAgent.connectionString = pConnectionString;
            parseClassAttribute(false);
        }
        /// <summary>
        /// 构造方法
        /// </summary>
        /// <param name="currentDBType"></param>
        /// <param name="pConnection"></param>
        public DbArmorBase(SupportDb currentDBType, IDbConnection pConnection)
            : this()
        {
            // Same sequence as the connection-string constructor; only the value handed to the
            // agent differs, here an existing IDbConnection.
            m_currentDBType = currentDBType;
            mFunctions = getArmorFunctionObject(m_currentDBType);
            mOutput = new DBOutput<T>(this);
            mStatistics = getDBArmorStatistics(m_currentDBType);
            mDBAgent = DBAgentFactory.getDBAgent(m_currentDBType);
            mDBAgent.connection = pConnection;
            parseClassAttribute(false);
        }
        /// <summary>
        /// 获取连接字符串
        /// </summary>
        public string mConnectionString
        {
            get
            {
                // No value is kept here, so reads and writes go straight to the agent. After
                // Dispose sets mDBAgent to null, both accessors throw NullReferenceException.
                return mDBAgent.connectionString; ;
            }
            set
            {
                mDBAgent.connectionString = value;
            }
        }
        /// <summary>
        /// 当前使用的连接对像
        /// </summary>
        public System.Data.IDbConnection mConnection
        {
            set
            {
                mDBAgent.connection = value;
            }
            get
            {
                return mDBAgent.connection;
            }
        }
        /// <summary>
        /// 获取表名
        /// </summary>
        string _TableName;
        /// <summary>
        /// 获取表名
        /// </summary>
        public string mTableName
        {
            set
            {
                // The name is kept locally and copied to the agent only when one exists, so
                // setting it while the agent is null does not fail, but the agent never sees that
                // value.
                _TableName = value;
                if (mDBAgent != null) mDBAgent.objectName = _TableName;
            }
            get
            {
                return _TableName;
            }
        }
        /// <summary>
        /// 当前使用的数据库类型
        /// </summary>
        public SupportDb currentDBType
        {
            set
            {
                // Only the stored type changes. The agent, functions and statistics built in the
                // constructor stay as they were, while tableExist creates its agent from this
                // value.
                this.m_currentDBType = value;
            }
            get
            {
                return m_currentDBType;
            }
        }
        /// <summary>
        /// 功能函数集合
        /// </summary>
        public DBArmorFunction<T> mFunctions;
        /// <summary>
        /// 数据库访问代理
        /// </summary>
        public DBAgent mDBAgent;
        public DBArmorStatistics<T> mStatistics;
        public DBOutput<T> mOutput;
        /// <summary>
        /// 调试模式
        /// </summary>
        public bool mDebugMode = false;
        /// <summary>
        /// 禁用增改删功能
        /// </summary>
        public bool mDisableUpdate, mDisableInsert, mDisableDelete;
        /// <summary>
        /// Copied from the table attribute by parseClassAttribute and forced to false when T is a
        /// view.
        /// </summary>
        public bool mUseOriginalValue = false;
        public string info = "";
        public bool mIsDBView = false;
        /// <summary>
        /// 要搜索的对像
        /// </summary>
        List<Object> _SearchObject;
        /// <summary>
        /// 构造方法
        /// </summary>
        /// <param name="pConnectionString"></param>
        /// <param name="pSearchLink">是否搜索外部链接的对像来启动数据交换的联动功能</param>
        public DbArmorBase(SupportDb currentDBType,string pConnectionString, Boolean pSearchLink, List<Object> pSearchObject = null):this(currentDBType,pConnectionString)
        {
            // With the flag off, _SearchObject stays null and the link search waits until one of
            // the AndCallLink methods or callLinkSelect calls searchLink. The objects in
            // pSearchObject only add assemblies to scan.
            if (pSearchLink)
            {
                _SearchObject = pSearchObject;
                searchLink();
            }
        }
        /// <summary>
        /// 解析类的各个属性的值
        /// </summary>
        /// <returns></returns>
        protected void parseClassAttribute(Boolean pCheckHerit = false)
        {
            // The first call passes false, so IsDefined looks at T itself only. If neither
            // attribute is there, the else branch repeats the pass with true to search T's base
            // classes. The view attribute is tested first, so a type carrying both attributes is
            // treated as a view.
            Type type = typeof(T);
            if (type.IsDefined(typeof(DBViewAttribute), pCheckHerit))
            {
                // GetCustomAttributes is always given true, so inherited attributes are included,
                // and only the first one returned is used.
                object[] objs = type.GetCustomAttributes(typeof(DBViewAttribute), true);
                if (objs.Length > 0)
                {
                    var view = objs[0] as DBViewAttribute;
                    mTableName = view.mTableName;
                    mDBAgent.objectName = mTableName;
                    //视图禁用增删改查
                    this.mDisableInsert = true;
                    this.mDisableUpdate = true;
                    this.mDisableDelete = true;
                    this.mUseOriginalValue = false;
                    this.mIsDBView = true;
                    return;
                }
            }
            else if (type.IsDefined(typeof(DBTableAttribute), pCheckHerit))
            {
                object[] objs = type.GetCustomAttributes(typeof(DBTableAttribute), true);
                if (objs.Length > 0)
                {
                    var table = objs[0] as DBTableAttribute;
                    mTableName = table.mTableName;
                    mDBAgent.objectName = mTableName;
                    //表的增删改查默认都启用
                    this.mDisableInsert = false;
                    this.mDisableUpdate = false;
                    this.mDisableDelete = false;
                    this.mUseOriginalValue = table.mUseOriginalValue;
                    this.mIsDBView = false;
                    //如果存在继承表明,解析继承表的明称
                    if (table.mJoinParent)
                    {
                        // type.BaseType is never null here, since T derives from EntityBase.
                        // Example: T is OrderLine : OrderHead with mJoinParent set, and OrderHead
                        // has table name X; the agent then joins X using mJoinTarget. If the base
                        // has no table attribute, no join is set.
                        var result = paraseParentClass(type.BaseType);
                        if (result.mResult == EMHandleResult.Successed)
                        {
                            mDBAgent.setJoin(table.mJoinParent, result.mValue, table.mJoinTarget);
                            addKeyField();
                        }
                    }
                    return;
                }
            }
            else
            {//继承连未检测时,递归调用一次，使用继承链进行判断
                // The pCheckHerit guard allows only one recursion, because the second pass gets
                // true and never reaches this branch again. A type with no attribute anywhere
                // leaves the table name unset and all three mDisable flags at false.
                if (!pCheckHerit)
                {
                    parseClassAttribute(true);
                }
            }
        }
        /// <summary>
        /// 解析父类
        /// </summary>
        /// <param name="pType"></param>
        /// <returns></returns>
        protected HandleResult<string> paraseParentClass(Type pType)
        {
            // Both calls are given true, so a table name declared further up the hierarchy than
            // the direct base also counts. A Failed result carries no name, and the caller then
            // skips the join.
            if (pType.IsDefined(typeof(DBTableAttribute), true))
            {
                object[] objs = pType.GetCustomAttributes(typeof(DBTableAttribute), true);
                if (objs.Length > 0)
                {
                    var table = objs[0] as DBTableAttribute;
                    string tableName = table.mTableName;
                    return new HandleResult<string>(EMHandleResult.Successed, tableName);
                }
            }
            return new HandleResult<string>(EMHandleResult.Failed);
        }
    }
}
