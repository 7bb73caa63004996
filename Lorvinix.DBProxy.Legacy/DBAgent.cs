/*
 * Builds SQL text for one table, or a join of two tables, from state that callers build up on the
 * agent, and passes that text to abstract execute methods that a database-specific subclass
 * supplies. Callers set objectName and add select fields, value parameters, conditions, group and
 * order entries, then call select, insert, update, delete or a paging read; each of these renders
 * a statement with createSelect, createInsert, createUpdate, createDelete or createPageSelect and
 * runs it. Values go into the SQL as literals, and string values are quote-doubled when they are
 * added. The builder collections persist across calls until a clear method runs, a select prefix
 * applies to the next statement only, and a separate batch list of SQL strings is guarded by a
 * reader-writer lock. connectionBegin records the connection's prior state so that connectionEnd,
 * unless forced, can leave open a connection that was already open.
 */
using Lorvinix.ShareModuleV103;
using System;
using System.Collections;
using System.Collections.Generic;
using System.Data;
using System.Text;
using System.Text.RegularExpressions;
using System.Security.Permissions;
using System.Threading;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 提供对数据库常用操作的方法和属性
    /// </summary>
    [StrongNameIdentityPermission(SecurityAction.LinkDemand, PublicKey = "0024000004800000940000000602000000240000525341310004000001000100ddf92244c726a498374b033ab3eecd236708a4a7c8840a266f4b7442c703aa9802431feb24911f883fb374cdfefee9d831130558b07a9b7e12ffdb6cd2856b87e73330838979cb1eb2b0f83fb10f25d711f331dbedf92a9a5c614480fe918cfd39a7926a62555def8cb3bda39f2639d99a86bef8f4836a877449bff2626192af")]
    public abstract class DBAgent : IDisposable
    {
        #region Public 变量

        /// <summary>
        /// Values for INSERT and UPDATE, keyed by field name. They are added through
        /// addParameter(ValueParameter), which uses Dictionary.Add, so a second parameter with the
        /// same name throws ArgumentException unless hasParameter reports it as already present.
        /// </summary>
        protected Dictionary<string, ValueParameter> myParameterList;
        /// <summary>
        /// Fields for the SELECT list, keyed by field name or, for CASE and sub-query selects, by
        /// the whole expression text. The indexer and executeSelectOne read and write values
        /// through the same keys, and createInsertSelect uses the same entries as its column list.
        /// </summary>
        protected Dictionary<string, SelectParameter> mySelectDict;
        /// <summary>
        /// Key fields used only by createFrom to build the ON clause of a join. They are kept apart
        /// from mySelectDict, so they never appear in the SELECT list.
        /// </summary>
        protected Dictionary<string, SelectParameter> myKeyField;
        /// <summary>
        /// Conditions, bracket markers and logic tokens, in the order they were added. createWhere
        /// walks this list front to back, so the order of the calls decides the shape of the WHERE
        /// clause.
        /// </summary>
        protected List<ConditionParameter> myConditionList;
        /// <summary>
        /// GROUP BY entries, rendered by createGroup in the order they were added; addGroup keeps
        /// the names unique.
        /// </summary>
        protected List<ParameterBase> myGroupList;
        /// <summary>
        /// ORDER BY entries; addOrder re-sorts the list after each change, so the rendered order
        /// follows OrderParameter's own comparison rather than the order of the calls.
        /// </summary>
        protected List<OrderParameter> myOrderList;
        /// <summary>
        /// Holds the table name already wrapped in brackets by the objectName setter, or set
        /// directly by clearAll to empty.
        /// </summary>
        protected string myObjectName = string.Empty;
        /// <summary>
        /// The second table of a join, also the target of createDeleteSecondTable and of the insert
        /// and update calls that take the second-object flag. setJoin stores it exactly as given,
        /// without the checks and brackets that objectName gets.
        /// </summary>
        internal string mySecondObjectName = string.Empty;
        /// <summary>
        /// The join kind that createFrom writes between the two tables; anything other than left or
        /// right renders as INNER JOIN.
        /// </summary>
        public EMJoinTarget mJoinTarget = EMJoinTarget.innerJoin;
        /// <summary>
        /// One field backs both pageSize and mTopAmount, so setting either one makes every
        /// createSelect and createInsertSelect add TOP n, and it also sets the page size for
        /// paging.
        /// </summary>
        private int myPageSize;
        /// <summary>
        /// Zero-based current page, read by createPageSelect and currentPageSize; the flip methods
        /// keep it within 0 to pageCount - 1, but pageNow can set any value.
        /// </summary>
        protected int mPageIndex;
        /// <summary>
        /// Set by getCount before each paging read, and to 1 or 0 by executeSelectOne; pageCount
        /// and currentPageSize derive from it.
        /// </summary>
        protected int _RecordCount;
        /// <summary>
        /// When false, createFrom returns only the main table; setJoin turns it on.
        /// </summary>
        internal bool mJoinParent = false;
        /// <summary>
        /// Only mysql and oracle change the output here: each create method then appends a trailing
        /// semicolon.
        /// </summary>
        protected SupportDb m_currentDBType = SupportDb.sqlServer;
        /// <summary>
        /// Batch of SQL strings for executeSqlString. One entry can hold several statements that
        /// addSqlString has merged, and entries are read and removed by index.
        /// </summary>
        protected ArrayList mySqlList;//批量执行Sql
        
        /// <summary>
        /// Guards mySqlList in addSqlString, getSqlString, executeSqlString(int),
        /// executeSclarSqlString, clearSqlString and Dispose.
        /// </summary>
        protected System.Threading.ReaderWriterLockSlim mSqlListRWLock;

        /// <summary>
        /// When true, connectionEnd leaves the connection open, so that a reader opened with
        /// CommandBehavior.CloseConnection can close it instead.
        /// </summary>
        protected bool mCloseConnectionByReader = false;

        /// <summary>
        /// Set by insert and insertSecond just before the statement runs, so the subclass's execute
        /// step can see whether an identity value was asked for; clearElement resets it.
        /// </summary>
        protected bool myReturnIdentity;
        /// <summary>
        /// 获取执行插入后返回的主键值
        /// </summary>
        public object myIdentityResult = null;
        /// <summary>
        /// 保存运行期间信息提示,比如异常错误
        /// </summary>
        public String info;
        /// <summary>
        /// 数据库连接
        /// </summary>
        private IDbConnection _connection = null;
        /// <summary>
        /// 事务连接
        /// </summary>
        protected bool _isOutTran = false;
        /// <summary>
        /// Either a transaction handed in through dbTran (external) or one started by
        /// beginTransaction (internal); _isOutTran records which, and connectionEnd uses that to
        /// decide whether it may close the connection.
        /// </summary>
        protected IDbTransaction _dbTran = null;

        /// <summary>
        /// Takes priority over the connection's own string in the connectionString getter.
        /// </summary>
        protected string _connectionString = string.Empty;
        /// <summary>
        /// Stays 0 until mCommandTimeout is set; after that the setter's clamp keeps it between 10
        /// and 3600, so handleCommand applies it from then on.
        /// </summary>
        private int _commandTimeout = 0;
        /// <summary>
        /// One-shot prefix: createSelect and createInsertSelect write it after SELECT and then
        /// reset it to empty, so it affects only the next statement built.
        /// </summary>
        protected string _selectPrefix = string.Empty;

        /// <summary>
        /// Raw SQL text added to the WHERE clause by createWhere: joined with AND after the
        /// conditions when longer than 3 characters, or used as the whole WHERE when there are no
        /// conditions.
        /// </summary>
        public string whereAppend = string.Empty;

        /// <summary>
        /// State seen by the last connectionBegin before it opened the connection; a value of
        /// Closed tells connectionEnd that this agent did the opening.
        /// </summary>
        protected ConnectionState _previousConnectionState;

        /// <summary>
        /// Reset to 0 by clearElement; nothing else in this class writes it.
        /// </summary>
        public int affectedRecord;

        #endregion Public 变量

        #region private 变量
        /// <summary>
        /// Makes Dispose run its body only once; the finally block in Dispose(bool) sets it even
        /// when the body fails.
        /// </summary>
        private bool _disposed = false; //是否实现IDisposable接口
        /// <summary>
        /// Created lazily by the dataSet getter; Dispose disposes it, and clearAll only drops the
        /// reference.
        /// </summary>
        private DataSet myDataSet;
        #endregion //private 变量

        #region 构造和析构

        /// <summary>
        /// Creates every builder collection and the lock. Dispose later sets them all to null; the
        /// clear methods recreate a collection found null, but the lock is not recreated.
        /// </summary>
        public DBAgent()
        {
            this.myParameterList = new Dictionary<string, ValueParameter>();
            this.myConditionList = new List<ConditionParameter>();
            this.mySelectDict = new Dictionary<string, SelectParameter>();
            this.myKeyField = new Dictionary<string, SelectParameter>(); ;
            this.myGroupList = new List<ParameterBase>();
            this.myOrderList = new List<OrderParameter>();
            this.mySqlList = new ArrayList();
            // The lock uses the default no-recursion policy. executeSqlString(int) takes the
            // upgradeable read lock first and then the write lock, which that policy allows.
            this.mSqlListRWLock = new ReaderWriterLockSlim();
        }

        /// <summary>
        /// 不含Close方法调用
        /// </summary>
        ~DBAgent()
        {
            // Runs the unmanaged half of Dispose: the builder collections are not cleared, but
            // connectionEnd still runs and a closed connection is still disposed.
            Dispose(false);
        }
        #endregion 构造和析构

        #region 抽象方法
        /// <summary>
        /// 读取指定字段的第一个值
        /// </summary>
        /// <param name="pFieldName"></param>
        /// <returns></returns>
        public abstract object readValue(String pFieldName);
        /// <summary>
        /// 创建当前数据库连接
        /// 子类应实现基于当前数据库的创建方法
        /// 当connectionString不为空并且connection参数不为null时,创建连接的方法为:connection = new XxxConnection(connectionString)
        /// </summary>
        protected abstract void createConnection();
        /// <summary>
        /// 以DBAgent内的sqlList组织的SqlString串执行
        /// </summary>
        /// <returns>返回执行结果的描述</returns>
        public abstract String executeSqlString(bool pClearSqlString = false, bool disableTran = false);
        /// <summary>
        /// 读取当前数据库连接的记录总数
        /// </summary>
        /// <returns></returns>
        public abstract int getCount();

        /// <summary>
        /// 执行Read操作,并返回IDataReader对象
        /// </summary>
        /// <param name="strReader"></param>
        /// <returns>返回读取数据库的IDataReader对象</returns>
        public abstract IDataReader executeReader(String strReader);
        /// <summary>
        /// 执行非查询操作,即不读取表格数据的Update,Insert,Delete以及数据库定义语句
        /// </summary>
        /// <param name="strSql"></param>
        public abstract void executeNonQuery(String strSql);
        /// <summary>
        /// 执行Sql语句,返回第一行第一列的值
        /// </summary>
        /// <param name="pSql"></param>
        /// <returns></returns>
        protected abstract Object executeSclar(String pSql);
        /// <summary>
        /// 执行Sql语句,返回查询结果
        /// </summary>
        /// <param name="sql"></param>
        /// <returns></returns>
        protected abstract DataTable executeSelect(String sql);
        protected abstract DataSet executeSelectDS(String strSelectSql);
        protected abstract void executeSelectToDS(DataSet ds1, String sql);

        protected abstract String executeSelectToTable(DataTable table1, String sql);
        /// <summary>
        /// 获取日期时间格式的Sql字符串该方法形如:getDBTime()
        /// </summary>
        /// <param name="pDateTime"></param>
        /// <returns></returns>
        protected abstract string getDateTimeFormatForDB(DateTime pDateTime);
        /// <summary>
        /// 关闭Reader
        /// </summary>
        /// <param name="reader">待关闭的SqlDataReader引用</param>
        public abstract void Dispose(IDataReader reader);

        #endregion

        #region Public 方法

        /// <summary>
        /// Adds a select field whose rendering SelectParameter takes from pStatistics. For every
        /// statistic other than NONE and GROUP the alias is set to the field name, so the
        /// aggregated column keeps the field's name in the result.
        /// </summary>
        public void addSelectStatistics(String field, EMSelectStatistics pStatistics)
        {
            SelectParameter sp = new SelectParameter(this, pStatistics);
            sp.Name = field;

            switch (pStatistics)
            {
                case EMSelectStatistics.NONE:
                    break;
                case EMSelectStatistics.GROUP:
                    break;
                default:
                    sp.alias = field;
                    break;
            }

            // Dictionary.Add throws ArgumentException if this field name is already selected.
            this.addSelect(sp);

            // A GROUP statistic also adds the field to GROUP BY, so the select and grouping lists
            // stay consistent without a second call.
            if (pStatistics == EMSelectStatistics.GROUP)
            {
                this.addGroup(field);
            }
        }

        #region createInsertSelect

        /// <summary>
        /// Renders INSERT INTO table(columns) SELECT ... FROM ..., taking both the column list and
        /// the select list from mySelectDict, so the two lists have the same count. The SELECT half
        /// is built the same way as createSelect, including TOP, the prefix, WHERE, GROUP BY and
        /// ORDER BY.
        /// </summary>
        protected string createInsertSelect(string tableName)
        {
            // Without select fields the INSERT column list would be empty, so the method sets info
            // and throws.
            if (mySelectDict == null || mySelectDict.Count == 0)
            {
                info = "请添加要增加的记录字段";
                throw new DBProxyException(info);
            }

            StringBuilder rInsertSql
                = new StringBuilder(" INSERT INTO ");
            rInsertSql.Append(tableName).Append("(");

            List<String> fieldsList = new List<string>();
            StringBuilder objSql = new StringBuilder();
            foreach (SelectParameter sp1 in mySelectDict.Values)
            {
                // Column names come from getName(true, true), while the SELECT half uses
                // getName(false, false) through createSelectField, so the two lists are formatted
                // differently from the same entries.
                fieldsList.Add(sp1.getName(true, true));
            }

            rInsertSql.Append(String.Join(",", fieldsList.ToArray())).Append(")");

            StringBuilder selectSql = new StringBuilder("SELECT");
            if (!string.IsNullOrEmpty(_selectPrefix))
            {
                selectSql.Append(" ").Append(_selectPrefix).Append(" ");
                // Clearing the prefix here means it is used up by this statement, even if the
                // statement is never executed.
                _selectPrefix = string.Empty;
            }

            // For example, pageSize 50 makes the SELECT half begin "SELECT  top 50", which limits
            // how many rows are inserted.
            if (this.pageSize > 0)
            {
                selectSql.Append(" ").Append(" top ").Append(pageSize);
            }

            string selectfield = createSelectField();
            selectSql.Append(selectfield).Append(" FROM ").Append(createFrom());

            string whereSql = createWhere();
            // createWhere returns either an empty string or text starting with " WHERE ", so this
            // length test keeps out only the empty case.
            if (whereSql != null && whereSql.Length > 5)
            {
                selectSql.Append(whereSql);
            }

            selectSql.Append(" ").Append(createGroup()).Append(" ");
            selectSql.Append(" ").Append(createOrder()).Append(" ");
            // The trailing semicolon goes after the whole INSERT ... SELECT, because it is
            // appended to the SELECT part that ends the statement.
            if (currrentDBType == SupportDb.mysql || currrentDBType == SupportDb.oracle)
            {
                selectSql.Append(";");
            }

            rInsertSql.Append(" ").Append(selectSql.ToString());

            return rInsertSql.ToString();
        }
       
        /// <summary>
        /// Builds the INSERT ... SELECT from the current select state and runs it at once through
        /// the subclass's executeNonQuery.
        /// </summary>
        public void selectAndInsertTo(string pTableName)
        {
            string sql1=createInsertSelect(pTableName);
            this.executeNonQuery(sql1);
        }

        #endregion

        /// <summary>
        /// Turns the join on or off and stores the second table and join kind. createFrom also
        /// needs at least one addKeyField call before it can render the join.
        /// </summary>
        public void setJoin(bool pJoin, String pSecondObjectName,EMJoinTarget pJoinTarget = EMJoinTarget.innerJoin)
        {
            mJoinParent = pJoin;
            mySecondObjectName = pSecondObjectName;
            mJoinTarget = pJoinTarget;
        }

        /// <summary>
        /// 如果设置了mJoinParent=true,将生成两个表格内联查询表格,
        /// 并且必须设置指定表格对象(objectName)和连接的目标表格对象(mSecondObjectName),
        /// 否则默认完成对象名称生成查询语句.
        /// </summary>
        /// <returns></returns>
        public string createFrom()
        {
            // Without a join the FROM text is just the bracketed main table name set through
            // objectName.
            if (!mJoinParent)
            {
                return this.myObjectName;
            }

            // Each key field becomes one equality in the ON clause, so a join with no key fields
            // has nothing to match on and is refused.
            if (myKeyField.Count == 0)
            {
                throw new DBProxyException("Table need key field!");
            }

            // For example, objectName "Tank" (stored as "[Tank]"), second table "Gauge" and key
            // "id" give "[Tank] INNER JOIN  Gauge ON  [Tank].id=Gauge.id"; further keys are added
            // with " and ".
            StringBuilder sql = new StringBuilder();
            sql.Append(this.myObjectName);
            switch (mJoinTarget)
            {
                case EMJoinTarget.leftJoin:
                    sql.Append(" LEFT JOIN ");
                    break;
                case EMJoinTarget.rightJoin:
                    sql.Append(" RIGHT JOIN ");
                    break;
                case EMJoinTarget.innerJoin:
                default:
                    sql.Append(" INNER JOIN ");
                    break;
            }
            sql.Append(" ").Append(mySecondObjectName);
            sql.Append(" ON  ");
            bool first = true;
            foreach (SelectParameter sp in myKeyField.Values)
            {
                if (!first)
                {
                    sql.Append(" and ");
                }
                // Both sides use the same column name, so key fields must have the same name in
                // both tables.
                sql.Append(myObjectName).Append(".").Append(sp.Name).Append("=").Append(mySecondObjectName).Append(".").Append(sp.Name);
                first = false;
            }

            return sql.ToString();
        }

        #region Properties
        /// <summary>
        /// 获取当前数据库类型字符串
        /// </summary>
        public SupportDb currrentDBType
        {
            get
            {
                return m_currentDBType;
            }
            set
            {
                m_currentDBType = value;
            }
        }

        /// <summary>
        /// 设置和获取数据库链接字符
        /// </summary>
        public string connectionString
        {
            get
            {
                // Falls back to the open connection's own string; when neither is present the
                // getter throws, so the Length == 0 checks in beginTransaction and connectionBegin
                // see an exception from here first whenever no string was set.
                if (!string.IsNullOrEmpty(_connectionString)) return _connectionString;
                if (this._connection != null)
                    return this._connection.ConnectionString;
                throw new DBProxyException("丢失数据库链接信息");
            }
            set
            {
                _connectionString = value;
                // Also writes the string to an existing connection, so a later Open on it uses the
                // new value.
                if (this._connection != null)
                    this._connection.ConnectionString = value;
            }
        }

        /// <summary>
        /// Sets and Gets the IDbConnection 
        /// </summary>
        public IDbConnection connection
        {
            // Replacing the connection does not close or dispose the previous one.
            get { return _connection; }
            set { _connection = value; }
        }

        public IDbTransaction dbTran
        {
            get { return _dbTran; }
            // Assigning a non-null transaction marks it as external, which makes connectionEnd
            // leave the connection open unless forced. Assigning null leaves _isOutTran as it was.
            set
            {
                _dbTran = value;
                if (_dbTran != null)
                    _isOutTran = true;
            }
        }

        /// <summary>
        /// 只能由DBAgent自身修改事务类型
        /// </summary>
        /// <param name="pDBTran"></param>
        protected void setInTran(IDbTransaction pDBTran)
        {
            // Marks the transaction as internal, so connectionEnd's close rules still apply and a
            // forced end rolls it back.
            _dbTran = pDBTran;
            if (_dbTran != null)
                _isOutTran = false;
        }

       
        public int mCommandTimeout
        {
            get { return _commandTimeout; }
            // The value is clamped to 10 through 3600: 5 becomes 10, 7200 becomes 3600, and 0
            // becomes 10, so once set the timeout can't return to 0.
            set { _commandTimeout = Math.Min(3600, Math.Max(10, value)); }
        }
        /// <summary>
        /// 统一处理Command(处理超时时间)
        /// </summary>
        /// <param name="pCmd"></param>
        /// <returns></returns>
        protected EMHandleResult handleCommand(IDbCommand pCmd)
        {
            // Returns Error for a null command and Doing otherwise, so callers can go on with the
            // command in the Doing case.
            if (pCmd == null)
            {
                return EMHandleResult.Error;
            }

            // While the timeout has never been set it is 0, and the command keeps its provider
            // default.
            if (mCommandTimeout > 0)
            {
                pCmd.CommandTimeout = mCommandTimeout;
            }

            return EMHandleResult.Doing;
        }

        #endregion

        #region Transaction

        /// <summary>
        /// Creates the connection if needed, opens it only when its state is exactly Closed, and
        /// starts a transaction recorded as internal. The connection is left open for the commit or
        /// rollback.
        /// </summary>
        public virtual void beginTransaction()
        {
            if (connection == null)
            {
                if (this.connectionString.Length == 0)
                {
                    throw (new Exception("DBProxy need connection or connection string."));
                }
                this.createConnection();
            }

            if (connection.State == ConnectionState.Closed)
            {
                connection.Open();
            }
            setInTran(connection.BeginTransaction());
        }

        /// <summary>
        /// Throws when there is no connection or no transaction. When the connection is not Open
        /// nothing is committed and _dbTran is kept, so the transaction stays pending.
        /// </summary>
        public virtual void commitTransaction(bool pCloseConnection)
        {
            if (connection == null)
            {
                throw new DBProxyException("connection object is null");
            }
            if (_dbTran == null)
            {
                throw new DBProxyException("dbTran object is null");
            }
            if (connection.State == ConnectionState.Open)
            {
                if (_dbTran != null)
                {
                    _dbTran.Commit();
                    _dbTran.Dispose();
                    _dbTran = null;
                }

                // With pCloseConnection false the connection stays open, which lets the caller run
                // more statements on it.
                if (pCloseConnection)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// Unlike commit it returns quietly when there is no connection, and it does nothing on a
        /// connection that is not Open.
        /// </summary>
        public virtual void rollbackTransaction(bool pCloseConnection)
        {
            if (connection == null)
            {
                return;
            }
            if (connection.State == ConnectionState.Open)
            {
                if (_dbTran != null)
                {
                    _dbTran.Rollback();
                    _dbTran.Dispose();
                    _dbTran = null;
                }

                if (pCloseConnection)
                {
                    connection.Close();
                }
            }
        }

        /// <summary>
        /// 与CloseConnection配合使用
        /// </summary>
        public void openConnection()
        {
            connectionBegin();
        }
        /// <summary>
        ///  与openConnection配合使用
        /// </summary>
        public void closeConnection()
        {
            // Forces connectionEnd to close even a connection that was open before openConnection.
            // If a transaction on this connection is still pending, it is rolled back rather than
            // committed.
            connectionEnd(true);
        }

        /// <summary>
        /// Creates the connection if none exists and opens it only when the Open flag is missing.
        /// The state is saved first so that connectionEnd can tell whether this call did the
        /// opening.
        /// </summary>
        protected void connectionBegin()
        {
            //------------Connection------------------/
            if (connection == null)
            {
                if (this.connectionString.Length == 0)
                {
                    throw (new Exception("DBProxy需要数据库连接"));
                }

                this.createConnection();
            }
            // Read before Open; saving it after Open would always give Open, and connectionEnd
            // would then never close.
            _previousConnectionState = connection.State;

            if ((connection.State & ConnectionState.Open) != ConnectionState.Open)
            {
                connection.Open();
            }
        }

        /// <summary>
        /// Same as connectionBegin, and also chooses the reader behavior: CloseConnection when this
        /// call opened the connection, so closing the reader also closes the connection, and
        /// Default when the connection was already open.
        /// </summary>
        protected void connectionBegin(ref CommandBehavior pCmdBehavior)
        {
            //------------Connection------------------/
            if (connection == null)
            {
                if (this.connectionString.Length == 0)
                {
                    throw (new Exception("DBProxy需要数据库连接"));
                }

                this.createConnection();
            }
            _previousConnectionState = connection.State;

            if ((connection.State & ConnectionState.Open) != ConnectionState.Open)
            {
                connection.Open();
            }

            if (_previousConnectionState == ConnectionState.Closed)
            {
                pCmdBehavior = CommandBehavior.CloseConnection;
            }
            else
            {
                pCmdBehavior = CommandBehavior.Default;
            }
        }

        /// <summary>
        /// Closes when forced, or when connectionBegin found the connection Closed and the
        /// transaction is not external. When mCloseConnectionByReader is set, or the connection is
        /// not Open, it does nothing.
        /// </summary>
        protected void connectionEnd(bool pForceClose = false)
        {
            if (connection == null) 
                return;

            // For example, after beginTransaction opens the connection, executeSelectOne's
            // connectionBegin sees Open, so its connectionEnd leaves the connection and the
            // transaction alone.
            if(pForceClose||(_previousConnectionState == ConnectionState.Closed && !_isOutTran))
            {
                if(!mCloseConnectionByReader && connection.State == ConnectionState.Open)
                {
                    // If the pending transaction belongs to this connection, ending it here goes
                    // through rollbackTransaction(true), which discards uncommitted work and then
                    // closes the connection.
                    if(_dbTran!=null && _dbTran.Connection!=null && _dbTran.Connection.Equals(connection))
                    {
                        rollbackTransaction(true);
                    }
                    else
                    {
                        connection.Close();
                    }
                }
            }
        }

        #endregion transaction

        #region 索引器

        public object this[string pKey]
        {
            get
            {
                // Throws KeyNotFoundException for a field that was never selected, because the
                // getter indexes the dictionary directly.
                return mySelectDict[pKey].mValue;
            }
            set
            {
                // Writing an unknown key adds a new select field, so it also appears in the next
                // SELECT; executeSelectOne relies on known keys when it copies row values back.
                if (mySelectDict.ContainsKey(pKey))
                {
                    mySelectDict[pKey].mValue = value;
                }
                else
                {
                    SelectParameter sp1 = new SelectParameter(this);
                    sp1.Name = pKey;
                    sp1.mValue = value;
                    mySelectDict.Add(pKey, sp1);
                }
            }
        }

        /// <summary>
        /// 设置查询的表格名称对象
        /// </summary>
        public String objectName
        {
            get
            {
                return myObjectName;
            }
            set
            {
                String objName = value;
                // Throws DBProxyException, and sets info, when filterParameterSQL would change the
                // name, for example a name that contains a single quote.
                this.checkInvalidChar(objName, ("表格名:" + objName));

                // The name is trimmed and then bracketed, for example " Tank " becomes "[Tank]",
                // so myObjectName always holds the bracketed form.
                this.myObjectName = this.packetObjec(objName.Trim());
            }
        }

        #endregion

        #region Dispose

        /// <summary>
        /// 实现IDisposable接口
        /// </summary>
        public virtual void Dispose()
        {
            // SuppressFinalize stops the finalizer from running Dispose(false) again after a full
            // dispose.
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        protected virtual void Dispose(bool disposing)
        {
            // A second call returns at once, because _disposed is set in the finally block below.
            if (this._disposed)
                return;
            try
            {
                // The collections are cleared only on an explicit Dispose; a finalizer call skips
                // them because they may already have been collected.
                if (disposing)
                {
                    #region "释放托管成员"

                    if (myParameterList != null && myParameterList.Count > 0)
                    {
                        myParameterList.Clear();
                    }
                    if (myConditionList != null && myConditionList.Count > 0)
                    {
                        myConditionList.Clear();
                    }
                    if (mySelectDict != null && mySelectDict.Count > 0)
                    {
                        mySelectDict.Clear();
                    }
                    if (myGroupList != null && myGroupList.Count > 0)
                    {
                        myGroupList.Clear();
                    }
                    if (myOrderList != null && myOrderList.Count > 0)
                    {
                        myOrderList.Clear();
                    }
                    // Waits up to 3000 ms for the write lock; if it is not obtained, the batch
                    // list is not cleared and the lock is not disposed here, although both
                    // references are set to null further down.
                    if (mSqlListRWLock != null && mSqlListRWLock.TryEnterWriteLock(3000))
                    {
                        try
                        {
                            if (mySqlList != null && mySqlList.Count > 0)
                            {
                                this.mySqlList.Clear();
                            }
                        }
                        finally
                        {
                            mSqlListRWLock.ExitWriteLock();
                            // The lock is disposed on the same path that exits it, so it is never
                            // disposed while this thread still holds it.
                            mSqlListRWLock.Dispose();
                        }
                    }
                    if (myDataSet != null)
                    {
                        myDataSet.Dispose();
                    }
                    if (this.myKeyField != null)
                    {
                        this.myKeyField.Clear();
                    }
                    #endregion
                }

                // connectionEnd(false) closes only a connection that this agent opened outside an
                // external transaction, and rolls back an internal transaction that is still
                // pending.
                this.connectionEnd(false);
                // Only a closed connection is disposed; a connection left open, for example one
                // under an external transaction, just loses this agent's reference.
                if (this.connection != null && this.connection.State == ConnectionState.Closed)
                {
                    this.connection.Dispose();
                }
                // After these assignments the builder methods can't be used; the clear methods can
                // recreate some collections, but the lock stays null.
                this.connection = null;
                this.myParameterList = null;
                this.myConditionList = null;
                this.mySelectDict = null;
                this.myGroupList = null;
                this.myOrderList = null;
                this.mySqlList = null;
                this.mSqlListRWLock = null;
                this.myDataSet = null;
                this.myKeyField = null;
            }
            catch
            {

            }
            finally
            {
                // Set even if the cleanup threw, since the catch above swallows every exception,
                // so Dispose never throws and never runs twice.
                _disposed = true;
            }
        }
        #endregion

        #region page property
        /// <summary>
        /// 获取或设置每页行数,按pageSize分页读取
        /// </summary>
        public int pageSize
        {
            // Also serves as the TOP count in createSelect, so a non-zero value limits plain
            // selects as well as paging.
            get { return myPageSize; }
            set { myPageSize = value; }
        }
        /// <summary>
        /// Top查询个数
        /// </summary>
        public int mTopAmount
        {
            // Another name for the same backing field as pageSize, so setting one changes the
            // other.
            get { return myPageSize; }
            set { myPageSize = value; }
        }

        /// <summary>
        /// 只读属性,获取总页数 - 需页设置PageSize
        /// </summary>
        public int pageCount
        {
            get
            {
                // With no records this returns 0 without calling getPageCount, so a pageSize of 0
                // only throws when records exist.
                if (this.recordCount == 0) return 0;
                // Rounds up: 45 records with pageSize 20 give 3 pages.
                return this.getPageCount(this.recordCount, this.pageSize);
            }
        }

        /// <summary>
        /// 只读属性.获取表或查询的记录行数
        /// </summary>
        public int recordCount
        {
            get { return _RecordCount; }
        }

        /// <summary>
        /// 获取/设置当前所在页
        /// </summary>
        public int pageNow
        {
            get { return mPageIndex; }
            set { mPageIndex = value; }
        }

        /// <summary>
        /// 指向第一页,无论是否为空表.
        /// </summary>
        public bool flipFirstPage()
        {
            // Returns true only when the index actually changed, so false means the agent was
            // already on the first page.
            if (mPageIndex > 0)
            {
                mPageIndex = 0;
                return true;
            }
            return false;
        }
        /// <summary>
        /// 指向上一页面
        /// </summary>
        public bool flipPreviousPage()
        {
            if (mPageIndex > 0)
            {
                mPageIndex--;
                return true;
            }
            return false;
        }

        /// <summary>
        /// 指向下一页
        /// </summary>
        public bool flipNextPage()
        {
            // With 3 pages, index 1 moves to 2 and returns true; index 2 returns false.
            if (this.mPageIndex < (this.pageCount - 1))
            {
                mPageIndex++;
                return true;
            }
            return false;
        }
        /// <summary>
        /// 指向最后一页
        /// </summary>
        public bool flipLastPage()
        {
            if (mPageIndex < (this.pageCount - 1))
            {
                // With 3 pages the index becomes 2; with 0 pages pageCount - 1 is -1, so the index
                // is never less than it and nothing changes.
                mPageIndex = this.pageCount - 1;
                return true;
            }
            return false;
        }
        /// <summary>
        /// 前面是否有记录页面
        /// </summary>
        public bool pageBof
        {
            get { return (this.mPageIndex <= 0); }
        }
        /// <summary>
        /// 后面是否有记录页面
        /// </summary>
        public bool pageEof
        {
            // With 0 pages pageCount - 1 is -1, so this reports true for any index of 0 or more.
            get { return (this.mPageIndex >= pageCount - 1); }
        }
        #endregion //分页操作


        /// <summary>
        /// 获取Sql语句列表的副本
        /// </summary>
        public ArrayList sqlList
        {
            // Returns a shallow copy, so adding to or removing from the result does not change the
            // batch; the strings themselves are shared.
            get { return (ArrayList)this.mySqlList.Clone(); }
        }


        /// <summary>
        /// 添加一句Sql语句
        /// </summary>
        /// <param name="pSql"></param>
        /// <param name="isNew"></param>
        public void addSqlString(String pSql, Boolean isNew)
        {
            // Appends pSql to the batch under the write lock. With isNew it starts a new entry;
            // otherwise it joins the last entry with " \r\n ", so ["A"] plus "B" becomes ["A \r\n
            // B"] with the default empty break text.
            mSqlListRWLock.EnterWriteLock();
            try
            {
                // Subclasses can supply break text through sqlStringBreakChar, and it is added
                // before the statement is stored or merged.
                pSql += sqlStringBreakChar; //增加换行
                if (isNew)
                {
                    mySqlList.Add(pSql);
                    return;
                }

                if (mySqlList.Count == 0)
                {
                    mySqlList.Add(pSql);
                    return;
                }
                string last = (String)mySqlList[mySqlList.Count - 1];
                // An empty last entry is replaced rather than joined, so no separator is left
                // before the first statement.
                if (last.Length == 0)
                {
                    last = pSql;
                }
                else
                {
                    // An entry already longer than 65535 characters is not grown further; the
                    // statement starts a new entry instead.
                    if (last.Length > 65535)
                    {
                        mySqlList.Add(pSql);
                        return;
                    }
                    last = last + " \r\n " + pSql;
                }
                mySqlList[mySqlList.Count - 1] = last;
            }
            finally
            {
                mSqlListRWLock.ExitWriteLock();
            }
        }

        /// <summary>
        /// Empty by default; an override adds its text after every statement that addSqlString
        /// stores.
        /// </summary>
        protected virtual string sqlStringBreakChar { get { return ""; } }

        /// <summary>
        /// 添加一句Sql语句
        /// </summary>
        /// <param name="strSql"></param>
        public void addSqlString(String strSql)
        {
            // A statement matching one of the batch-clash patterns starts its own entry. A later
            // ordinary statement is still merged into that entry, because the merge always targets
            // the last entry.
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
        /// 验证批量命令是否冲突
        /// 某些批量执行的Sql语句是需要单独的Batch
        /// 这样设计的Sql会报错
        /// </summary>
        /// <param name="strSql"></param>
        /// <returns></returns>
        private bool checkBatchClash(String strSql)
        {
            // Each pattern is a literal phrase with one space between the words, matched anywhere
            // in the text ignoring case, so "create view" matches but "CREATE  VIEW" with two
            // spaces does not.
            String[] pattlist =new string[]{//这些内容需要独立的Batch
                         @"Create Procedure",
                         @"Create Trigger",
                         @"Create Default",
                         @"Create Rule",
                         @"Create View",
                         @"Set Showplan_Text",
                         @"Set Showplan_All"
                   };
            foreach (String patt in pattlist)
            {
                if (Regex.IsMatch(strSql, patt, RegexOptions.IgnoreCase))
                {
                    return true;
                }
            }
            return false;
        }


        /// <summary>
        /// 获取整起的Sql语句字符串
        /// </summary>
        /// <returns></returns>
        public String getSqlString()
        {
            // Each entry is followed by "\r\n", and the whole list is read under the read lock so
            // that no writer can change it during the join.
            StringBuilder rString = new StringBuilder();
            this.mSqlListRWLock.EnterReadLock();
            try
            {
                foreach (string strSql in mySqlList)
                {
                    rString.Append(strSql).Append("\r\n");
                }
                return rString.ToString();
            }
            finally
            {
                mSqlListRWLock.ExitReadLock();
            }
        }

        /// <summary>
        /// 输出时按添加的子句先后顺序创建Order By
        /// </summary>
        /// <param name="field"></param>
        /// <param name="isAsc"></param>
        /// <returns></returns>
        public void addOrder(string field, bool isAsc, byte pIndex = 0)
        {
            // The field name is quote-doubled before lookup, so the same field always maps to one
            // entry. An existing entry gets only its direction updated and keeps its original
            // pIndex.
            string strSafeField = this.filterParameterSQL(field);
            OrderParameter sp = this.myOrderList.Find(p => p.Name == strSafeField);
            if (sp != null)
            {
                sp.Asc=isAsc;
            }
            else
            {
                sp = new OrderParameter(this);
                sp.Name = strSafeField;
                sp.Asc = isAsc;
                sp.mIndex = pIndex;
                myOrderList.Add(sp);
            }
            // Re-sorted on every call, so the ORDER BY order follows OrderParameter's comparison,
            // which can use mIndex, rather than the order of the calls.
            myOrderList.Sort();
        }

        private bool existSelect(string pFieldName)
        {
            return mySelectDict.ContainsKey(pFieldName);
        }

        /// <summary>
        /// create select's Order 
        /// </summary>
        /// <returns></returns>
        protected String createOrder()
        {
            // With no order entries it returns an empty string, which createSelect then surrounds
            // with spaces.
            if (myOrderList.Count == 0) { return string.Empty; }
            StringBuilder rOrderSql = new StringBuilder(" ORDER BY ");
            OrderParameter sp;
            // Every entry except the last is followed by a comma; the last is followed by a space.
            // Two entries give " ORDER BY a<dir>,b<dir> ", each with its own direction text.
            for (int i = 0; i < myOrderList.Count - 1; i++)
            {
                sp = myOrderList[i];
                rOrderSql.Append(sp.getName(false, false)).Append(sp.ascString()).Append(",");
            }
            sp = myOrderList[myOrderList.Count - 1];
            rOrderSql.Append(sp.getName(false, false)).Append(sp.ascString()).Append(" ");
            return rOrderSql.ToString();
        }

        /// <summary>
        /// 按相反的顺序构造子句,一般用于Top查询指定方向的记录行.
        /// 该方法不改变主表格对象的设置
        /// </summary>
        /// <returns></returns>
        protected String createReverseOrder()
        {
            // The same fields with each direction flipped, for the middle layer of
            // createPageSelect; the stored Asc values are not changed.
            if (myOrderList.Count == 0) { return string.Empty; }
            StringBuilder rOrderSql = new StringBuilder(" ORDER BY ");
            OrderParameter sp;
            for (int i = 0; i < myOrderList.Count - 1; i++)
            {
                sp = myOrderList[i];
                rOrderSql.Append(sp.getName(false, false)).Append(sp.getAscString(!sp.Asc)).Append(",");
            }
            sp = myOrderList[myOrderList.Count - 1];
            rOrderSql.Append(sp.getName(false, false)).Append(sp.getAscString(!sp.Asc)).Append(" ");
            return rOrderSql.ToString();
        }

        /// <summary>
        /// Adds a group by field name into inner list
        /// Returns true if field already exists
        /// </summary>
        /// <param name="field"></param>
        public bool addGroup(string field)
        {
            // Returns true when the field was added and false when hasGroup found it already
            // listed, so each name appears once in GROUP BY.
            ParameterBase sp = new ParameterBase(this);
            sp.Name = field;
            if (!hasGroup(field))
            {
                myGroupList.Add(sp);
                return true;
            }
            return false;

        }
        protected bool hasGroup(String groupName)
        {
            if (myGroupList.Count > 0)
            {
                foreach (ParameterBase psp in this.myGroupList)
                {
                    // Uses string.CompareTo, a culture-aware comparison, so names count as the
                    // same group only when that comparison returns 0.
                    if (groupName.CompareTo(psp.Name) == 0)
                    {
                        return true;
                    }
                }
            }
            return false;
        }


        /// <summary>
        /// 增加一个字符参数包括长度检查
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        /// <param name="nLength"></param>
        /// <param name="bNeed"></param>
        /// <param name="sMsg"></param>
        public void addParameterString(string fieldName, String objValue, int nLength, bool bNeed, string sMsg)
        {
            // A null value throws a plain Exception when bNeed is set, and otherwise becomes an
            // empty string, so a non-required string field is stored as '' rather than skipped.
            if (objValue == null)
            {
                if (bNeed)
                    throw (new Exception("addParameterString方法参数字段" + sMsg + "不能为空"));
                else
                    objValue = string.Empty;
            }

            // nLength goes on to addParameter, which truncates longer strings there instead of
            // rejecting them.
            addParameter(fieldName, objValue, nLength, bNeed, sMsg, ParameterType.normal);
        }
        /// <summary>
        /// 增加一个字符参数包括长度检查
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        /// <param name="bNeed"></param>
        /// <param name="sMsg"></param>
        public void addParameterObject(string fieldName, Object objValue, bool bNeed, string sMsg)
        {
            // Length 0 turns off the length check in addParameter.
            addParameter(fieldName, objValue, 0, bNeed, sMsg, ParameterType.normal);
        }
        /// <summary>
        /// 增加一个数字参数
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        public void addParameterNumber(string fieldName, Object objValue, String msg)
        {

            // A null number becomes 0, so the column is written as 0 rather than left out.
            if (objValue == null)
            {
                objValue = 0;
            }
            else
            {
                // Enum values are stored as their int value, so an enum parameter renders as a
                // number in INSERT and UPDATE.
                if (DataTypeCheck.isEnum(objValue))
                {
                    objValue = Convert.ToInt32(objValue);
                }
                else if (!DataTypeCheck.IsNumeric(objValue) && !CheckAgent.isFloatString(objValue.ToString()))
                {
                    //类型为非数字类型或非字符串,则自动转换为0
                    objValue = 0;
                }
            }

            // A numeric string such as "12.5" passes the loose isFloatString check and stays a
            // string, so INSERT writes it quoted as '12.5'; a string such as "abc" fails the check
            // and becomes 0.
            addParameter(fieldName, objValue, 0, false, msg, ParameterType.normal);
        }

        /// <summary>
        /// 增加一个数字参数
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        public void addParameterBool(string fieldName, Boolean objValue, String msg)
        {
            addParameter(fieldName, objValue, 0, false, msg,ParameterType.normal);
        }

        /// <summary>
        /// 增加一个日期参数,
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        /// <param name="msg"></param>
        public void addParameterDateTime(string fieldName, System.DateTime objValue, String msg)
        {
            // Only years 1801 through 2999 are accepted; DateTime.MinValue, whose year is 1,
            // throws.
            if (objValue.Year <= 1800 || objValue.Year >= 3000)
            {
                throw (new Exception("addParameterDateTime的日期参数不能超过范围"));
            }

            addParameter(fieldName, objValue, 0, false, msg, ParameterType.normal);
        }

        /// <summary>
        /// 增加一个数据库函数参数
        /// </summary>
        /// <param name="fieldName"></param>
        /// <param name="objValue"></param>
        /// <param name="sMsg"></param>
        public void addParameterDB(string fieldName, Object objValue, string sMsg)
        {
            // DBFunction parameters skip every check in addParameter and are written into the SQL
            // as their raw text.
            addParameter(fieldName, objValue, 0, false, sMsg, ParameterType.DBFunction);
        }

        public void addParameterDB(string fieldName, DatabaseFunction eFunction, string sMsg)
        {
            // Looks up the function text for the current database type, so the same enum value can
            // render differently per database.
            string rFieldValue = DBAgentAssistant.getDatabaseFunction(eFunction, this.m_currentDBType);
            addParameter(fieldName, rFieldValue, 0, false, sMsg, ParameterType.DBFunction);
        }

        public void addParameter(string strName, object objValue, int nLength, bool bNeed, String sMsg)
        {
            this.addParameter(strName, objValue, nLength, bNeed, sMsg, ParameterType.normal);
        }

        /// <summary>
        /// Copies length, required flag, message and the no-filter flag from the field attribute,
        /// and keeps the attribute itself; createUpdate reads its mAllowNull for null values that
        /// are not required.
        /// </summary>
        internal void addValueParamterWithInternal(String strName, Object objValue, Type pValueType, Lorvinix.DBProxy.DBArmor.DBFieldAttribute pFieldInfo
            , ParameterType pParaType = ParameterType.normal)
        {
            ValueParameter vp1 = new ValueParameter(this);
            vp1.Name = strName;
            vp1.mValue = objValue;

            // A null length becomes 0, which means no length limit.
            vp1.Length = pFieldInfo.mLength ?? 0;
            vp1.Need = pFieldInfo.mIsNeed;
            vp1.Message = pFieldInfo.mInfo;
            vp1.mNotFilter = pFieldInfo.mNotCharFilter;

            vp1.mValueType = pValueType;
            vp1.mFieldInfo = pFieldInfo;

            vp1.Type = pParaType;
            addParameter(vp1);
        }

        public void addParameter(string strName, object objValue, int nLength, bool bNeed, String sMsg, ParameterType eType)
        {
            ValueParameter vp1 = new ValueParameter(this);
            vp1.Name = strName;
            vp1.mValue = objValue;

            vp1.Length = nLength;
            vp1.Need = bNeed;
            vp1.Message = sMsg;
            vp1.Type = eType;
            addParameter(vp1);
        }

        public void addSelects(String[] NameList)
        {
            foreach (String field in NameList)
            {
                addSelect(field);
            }
        }

        /// <summary>
        /// 以逗号分隔的字段列表(如有重复字段名不能置于一起,否则会引发异常)
        /// </summary>
        /// <param name="fieldNames"></param>
        public void addSelects(String fieldNames)
        {
            // Empty pieces are dropped, so "a,,b," adds only a and b, and names are not trimmed. A
            // repeated name throws on its second addSelect.
            String[] nameList=fieldNames.Split(",".ToCharArray(), StringSplitOptions.RemoveEmptyEntries);
            addSelects(nameList);
        }

        /// <summary>
        /// 添加SQL语句Select字段
        /// 查询字段类型可以作为一种函数,当在field中添加左操作符 或 右操作符时将始终识别为完整函数.
        /// </summary>
        /// <param name="field"></param>
        public void addSelect(string field)
        {
            SelectParameter sp1 = new SelectParameter(this);
            sp1.Name = field;
            addSelect(sp1);
        }

        private void addSelect(SelectParameter pSelect)
        {
            // The index is the count before adding, so the third field added gets 2;
            // getSelectIndex returns this value.
            pSelect.parameterIndex = mySelectDict.Count;
            mySelectDict.Add(pSelect.Name, pSelect);
        }

        /// <summary>
        /// 添加SQL语句Select字段别名
        /// </summary>
        /// <param name="field">字段名</param>
        /// <param name="alias">字段别名</param>
        public void addSelectAlias(string field, string alias)
        {
            SelectParameter sp1 = new SelectParameter(this);
            sp1.Name = field;
            sp1.alias = alias;
            addSelect(sp1);
        }

        /// <summary>
        /// 添加Bool显示字段,使用该方法后读取的数据集或DataTable内字段类型会自动转换为字符.
        /// 如果该字段已经是字符也没有关系,数据库自动处理.
        /// </summary>
        /// <param name="field"></param>
        /// <param name="trueString"></param>
        /// <param name="falseString"></param>
        /// <param name="alias"></param>
        public void addSelectForBool(string field, String trueString, String falseString, String alias)
        {
            // Builds "case field when 1 then 'trueString' else 'falseString' end" as the select
            // name, so the result column holds text. The whole expression is the dictionary key,
            // and the two texts are placed between quotes as given.
            SelectParameter sp1 = new SelectParameter(this);
            StringBuilder rFieldName = new StringBuilder();
            rFieldName.Append(" case ").Append(field).AppendLine();
            rFieldName.Append(" when ").Append("1").AppendLine();
            rFieldName.Append(" then '").Append(trueString).AppendLine("'");
            rFieldName.Append(" else '").Append(falseString).AppendLine("'");
            rFieldName.Append(" end ").AppendLine();

            sp1.Name = rFieldName.ToString();
            sp1.alias = alias;
            this.addSelect(sp1);
        }
        /// <summary>
        /// 添加Case字段
        /// </summary>
        /// <param name="field"></param>
        /// <param name="htKeyValue"></param>
        /// <param name="alias"></param>
        public void addSelectCase(string field, Dictionary<Object, String> htKeyValue, String alias)
        {
            // Each map entry becomes one WHEN branch; the key's type decides how it is written,
            // and each value is put between quotes as given.
            SelectParameter sp1 = new SelectParameter(this);
            StringBuilder rFieldName = new StringBuilder();
            rFieldName.Append(" case ").Append(field).AppendLine();
            foreach (KeyValuePair<Object, String> de in htKeyValue)
            {
                rFieldName.Append(" when ");
                // For example, {1: "Open", 2: "Closed"} renders "case f when 1 then 'Open' when 2
                // then 'Closed' end"; string and Guid keys are quoted instead.
                if (DataTypeCheck.IsString(de.Key) || de.Key is Guid)
                {
                    rFieldName.Append("'").Append(de.Key).Append("'").AppendLine();
                }
                else if (DataTypeCheck.IsNumeric(de.Key))
                {
                    rFieldName.Append(de.Key).AppendLine();
                }
                else if (DataTypeCheck.isEnum(de.Key) || DataTypeCheck.isBool(de.Key))
                {
                    // Enum and bool keys are written as ints, so true becomes 1.
                    rFieldName.Append(Convert.ToInt32(de.Key)).AppendLine();
                }
                rFieldName.Append(" then '").Append(de.Value).AppendLine("'");
            }
            rFieldName.Append(" end ").AppendLine();

            sp1.Name = rFieldName.ToString();
            sp1.alias = alias;
            this.addSelect(sp1);
        }

        /// <summary>
        /// 添加一个从查询中获得的字段
        /// use:
        /// addSelectGetName('type_name','Select type_name from siteInfo where siteInfo.site_id=@site_Id ')
        /// </summary>
        public void addSelectGetName(string field, String sqlString)
        {
            // Renders "field= (sqlString)" as the select expression; the whole text becomes the
            // dictionary key, so reading the value back needs that key.
            SelectParameter sp1 = new SelectParameter(this);
            StringBuilder rFieldName = new StringBuilder();
            rFieldName.Append(" ").Append(field).Append("=");
            rFieldName.Append(" ( ").Append(sqlString).Append(")");
            rFieldName.AppendLine();

            sp1.Name = rFieldName.ToString();
            this.addSelect(sp1);
        }

        /// <summary>
        /// 添加主键相关字段,主键与业务字段位置不关
        /// </summary>
        /// <param name="fieldName"></param>
        public void addKeySelect(string fieldName)
        {
            // Key is set so that createPageSelect can order by this field when no order has been
            // given; the field is also selected.
            SelectParameter sp1 = new SelectParameter(this);
            sp1.Name = fieldName;
            sp1.Key = true;
            this.addSelect(sp1);
        }

        /// <summary>
        /// 添加表格关键字段,非主键or业务操作字段
        /// </summary>
        /// <param name="fieldName"></param>
        public void addKeyField(string fieldName)
        {
            // Goes only into myKeyField for the join's ON clause, not into the SELECT list. Adding
            // the same name twice throws ArgumentException from Dictionary.Add.
            SelectParameter sp1 = new SelectParameter(this);
            sp1.Name = fieldName;
            sp1.Key = true;
            sp1.parameterIndex = mySelectDict.Count;
            myKeyField.Add(sp1.Name, sp1);
        }

        /// <summary>
        /// 添加标识的SelectSql语句Select字段
        /// 标识为自动标号的字段仅在需要以标识串接
        /// </summary>
        /// <param name="fieldName"></param>
        public void addSelectAutoID(string fieldName)
        {
            // Selected like any field, with mAutoID marked for SelectParameter to use.
            SelectParameter sp1 = new SelectParameter(this);
            sp1.Name = fieldName;
            sp1.mAutoID = true;
            this.addSelect(sp1);
        }


        /// <summary>
        /// 添加Sql语句Parameter,
        /// 该方法由需要传入参数的DBAgent而自动调用
        /// </summary>
        /// <param name="sp1"></param>
        protected void addParameter(ValueParameter sp1)
        {
            // The index is set before the duplicate check, so a rejected duplicate still has its
            // index set.
            sp1.parameterIndex = myParameterList.Count;
            if (hasParameter(sp1)) return;//查重先

            if (sp1.Name == null)
            {
                info = string.Format("{0} 的命字不能为Null字段", sp1.Message);
                throw new DBProxyException(info);
            }


            // An empty message falls back to the field name, so later error texts always name the
            // field.
            if (String.IsNullOrEmpty(sp1.Message))
            {
                sp1.Message = sp1.Name;
            }

            // DBFunction values are stored as given; none of the string or Guid checks below apply
            // to them.
            if (sp1.Type == ParameterType.DBFunction)
            {
                myParameterList.Add(sp1.Name, sp1);
                return;
            }

            //------------字符类
            if (DataTypeCheck.IsString(sp1.mValue))
            {
                // Required strings must be non-null and not only whitespace; either failure sets
                // info and throws.
                if (sp1.Need)
                {
                    if (DataTypeCheck.IsNull(sp1.mValue))
                    {
                        info = string.Format("字段:{0} 为必填字段不能为Null!", sp1.Message);
                        throw new DBProxyException(info);
                    }

                    if (sp1.mValue.ToString().Trim().Length == 0)
                    {
                        info = string.Format("字段:{0} 为必填字段不能为空!", sp1.Message);
                        throw new DBProxyException(info);
                    }
                }

                // Overlong strings are cut, not rejected, and only info records it; for example
                // Length 5 with "abcdefg" keeps "abcde".
                if (sp1.Length > 0 && sp1.Length < sp1.mValue.ToString().Length)
                {
                    info = string.Format("字段:{0} 的长度超过限定长度!", sp1.Message);
                    sp1.mValue = sp1.mValue.ToString().Substring(0, sp1.Length);
                }

                // Quotes are doubled here, when the value is added, and createInsert and
                // createUpdate later wrap the value in quotes without filtering it again;
                // mNotFilter leaves the value unchanged.
                if (!DataTypeCheck.isAnyNull(sp1.mValue) && !sp1.mNotFilter)
                {
                    sp1.mValue = str2Sql(Convert.ToString(sp1.mValue));
                }
            }
            //-------------Guid类
            if (sp1.mValue is Guid)
            {
                // For Guids, required means not Guid.Empty.
                if (sp1.Need && (Guid)sp1.mValue == Guid.Empty)
                {
                    info = string.Format("字段:{0} 为必填字段不能为Null或空值!", sp1.Message);
                    throw new DBProxyException(info);
                }
            }

            //---------------------------
            myParameterList.Add(sp1.Name, sp1);
        }

        protected bool hasParameter(ValueParameter sp1)
        {
            // Uses ValueParameter's own equality through ContainsValue; when this returns false, a
            // repeated name still reaches Dictionary.Add.
            return myParameterList.ContainsValue(sp1);
        }

        [Obsolete("此方法已过时,请使用addConditionB2")]
        public bool addConditionB(string fieldName, Object objValue, CompareType compareType, LogicType logicType, String strMsg)
        {
            // Same as addConditionB2 with the value and comparison arguments in a different order.
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = fieldName;
            sp1.mValue1 = objValue;
            sp1.Compare = compareType;
            sp1.Logic = logicType;
            sp1.Message = strMsg;
            sp1.mConditionType = ConditionParameterType.Condition;
            return addConditionBase(sp1);
        }

        public bool addConditionB2(string fieldName, CompareType compareType, Object objValue, LogicType logicType, String strMsg)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = fieldName;
            sp1.mValue1 = objValue;
            sp1.Compare = compareType;
            sp1.Logic = logicType;
            sp1.Message = strMsg;
            sp1.mConditionType = ConditionParameterType.Condition;
            return addConditionBase(sp1);
        }

        [Obsolete("此方法已过时,请使用addCondition2")]
        public bool addCondition(string fieldName, Object objValue, CompareType compareType, String strMsg)
        {
            return this.addCondition2(fieldName, compareType, objValue, strMsg);
        }

        public bool addCondition2(string fieldName, CompareType compareType, Object objValue, String strMsg)
        {
            // Always joins with AND; use addConditionB2 to choose the logic.
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = fieldName;
            sp1.mValue1 = objValue;
            sp1.Compare = compareType;
            sp1.Logic = LogicType.And;
            sp1.Message = strMsg;
            sp1.mConditionType = ConditionParameterType.Condition;
            return addConditionBase(sp1);
        }

        /// <summary>
        /// 添加一个支持DBFunction类型的查询条件(不是简单对比字段和值大小)->data=#[][] 这样支持条件转译
        /// </summary>
        /// <param name="strName"></param>
        /// <param name="objValue"></param>
        /// <param name="strMsg"></param>
        [Obsolete("此方法已过时,请使用addDBCondition2")]
        public bool addDBCondition(string strName, Object objValue, CompareType compare, String strMsg)
        {
            // The value is written into WHERE raw, in parentheses, with no filtering; Logic is
            // left at ConditionParameter's default.
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = strName;
            sp1.Compare = compare;
            sp1.mValue1 = objValue;
            sp1.mConditionType = ConditionParameterType.DBFunction;
            sp1.Message = strMsg;
            return addConditionBase(sp1);
        }
        public bool addDBCondition2(string strName, CompareType compare, Object objValue, String strMsg)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = strName;
            sp1.Compare = compare;
            sp1.mValue1 = objValue;
            sp1.mConditionType = ConditionParameterType.DBFunction;
            sp1.Message = strMsg;
            return addConditionBase(sp1);
        }

        [Obsolete("Please use addBetweenCondition3 or addNotBetweenCondition3 ")]
        public void addBetweenCondition(string pName, Object pbeginValue, Object pEndValue, Boolean pNot, LogicType pLogic)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pbeginValue;
            sp1.mValue2 = pEndValue;
            sp1.Logic = pLogic;
            sp1.mConditionType = ConditionParameterType.Condition;
            // pNot picks NotBetween; the values are then rendered by createBetweenWhere according
            // to their types.
            if (pNot)
            {
                sp1.Compare = CompareType.NotBetween;
            }
            else
            {
                sp1.Compare = CompareType.Between;
            }

            this.addConditionBase(sp1);
        }

        [Obsolete("Please use addBetweenCondition3")]
        /// <summary>
        /// 添加FieldName between BeginValue and EndValue
        /// BeginValue,EndValue is object,可以是数值,DBFunction,数值列表
        /// </summary>
        /// <param name="pName"></param>
        /// <param name="pbeginValue"></param>
        /// <param name="pEndValue"></param>
        /// <param name="pLogic"></param>
        /// <param name="pConditionType"></param>
        public void addBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic, ConditionParameterType pConditionType)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pbeginValue;
            sp1.mValue2 = pEndValue;
            sp1.Logic = pLogic;
            sp1.mConditionType = pConditionType;
            sp1.Compare = CompareType.Between;
            this.addConditionBase(sp1);
        }

        [Obsolete("Please use addNotBetweenCondition3 ")]
        /// <summary>
        /// 添加FieldName Not between BeginValue and EndValue
        /// </summary>
        /// <param name="pName"></param>
        /// <param name="pbeginValue"></param>
        /// <param name="pEndValue"></param>
        /// <param name="pLogic"></param>
        /// <param name="pConditionType"></param>
        public void addNotBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic, ConditionParameterType pConditionType)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pbeginValue;
            sp1.mValue2 = pEndValue;
            sp1.Logic = pLogic;
            sp1.mConditionType = pConditionType;
            sp1.Compare = CompareType.NotBetween;
            this.addConditionBase(sp1);
        }

        [Obsolete("Please use addBetweenCondition3")]
        public void addBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, ConditionParameterType pConditionType)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pbeginValue;
            sp1.mValue2 = pEndValue;
            sp1.mConditionType = pConditionType;
            sp1.Compare = CompareType.Between;
            this.addConditionBase(sp1);
        }

        [Obsolete("Please use addNotBetweenCondition3 ")]
        public void addNotBetweenCondition2(string pName, Object pbeginValue, Object pEndValue, ConditionParameterType pConditionType)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pbeginValue;
            sp1.mValue2 = pEndValue;
            sp1.mConditionType = pConditionType;
            sp1.Compare = CompareType.NotBetween;
            this.addConditionBase(sp1);
        }

        public void addBetweenCondition3(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic = LogicType.And, bool pDBFunction = false)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pbeginValue;
            sp1.mValue2 = pEndValue;
            sp1.Logic = pLogic;
            // pDBFunction makes createBetweenWhere write both values raw instead of by their
            // types, and addConditionBase skips filtering them.
            sp1.mConditionType = pDBFunction ? ConditionParameterType.DBFunction : ConditionParameterType.Condition;
            sp1.Compare = CompareType.Between;
            this.addConditionBase(sp1);
        }

        public void addNotBetweenCondition3(string pName, Object pbeginValue, Object pEndValue, LogicType pLogic = LogicType.And, bool pDBFunction = false)
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pbeginValue;
            sp1.mValue2 = pEndValue;
            sp1.Logic = pLogic;
            sp1.mConditionType = pDBFunction ? ConditionParameterType.DBFunction : ConditionParameterType.Condition;
            sp1.Compare = CompareType.NotBetween;
            this.addConditionBase(sp1);
        }
       
        /// <summary>
        /// Stores divisor and remainder in the two value slots; createWhere renders
        /// "(name&lt;compare text&gt;divisor)=remainder" with both values as ints.
        /// </summary>
        public void addModCondition(string pName, int pModValue, int pRemainderValue, LogicType pLogic = LogicType.And, string pMessage = "")
        {
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.Name = pName;
            sp1.mValue1 = pModValue;
            sp1.mValue2 = pRemainderValue;
            sp1.Logic = pLogic;
            sp1.mConditionType = ConditionParameterType.Condition;
            sp1.Compare = CompareType.Mod;
            sp1.Message = pMessage;
            this.addConditionBase(sp1);
        }
        protected bool addConditionBase(ConditionParameter sp1)
        {
            // The index is set before the duplicate check, so it is set even on a condition that
            // is then dropped.
            sp1.parameterIndex = myConditionList.Count;
            // A duplicate, meaning same name, equal first value and same comparison, is dropped
            // and reported as false. The second value and the logic are not compared, so two
            // Between conditions with the same start but different ends count as one.
            if (!hasCondition(sp1))
            {
                if (sp1.Name == null)
                {
                    info = string.Format("条件字段{0}的命字不能为Null", sp1.Message);
                    throw new DBProxyException(info);
                }

                if (sp1.mConditionType != ConditionParameterType.DBFunction)
                {
                    // Decides the filter from the comparison text: LIKE values also get their
                    // wildcard characters escaped, and other strings only have quotes doubled. For
                    // example "50%" under LIKE becomes "50[%]".
                    bool isLike = Convert.ToString(sp1.getCompareString()).IndexOf("LIKE", StringComparison.OrdinalIgnoreCase) >= 0;
                    if (DataTypeCheck.IsString(sp1.mValue1))
                    {
                        sp1.mValue1 = isLike ? this.filterConditionSQL(sp1.mValue1.ToString()) : this.filterParameterSQL(sp1.mValue1.ToString());
                    }
                    if (DataTypeCheck.IsString(sp1.mValue2))
                    {
                        // An empty second value is left as it is.
                        if (!string.IsNullOrEmpty(Convert.ToString(sp1.mValue2)))
                        {
                            sp1.mValue2 = isLike ? this.filterConditionSQL(sp1.mValue2.ToString()) : this.filterParameterSQL(sp1.mValue2.ToString());
                        }
                    }
                }
                // DBFunction conditions reach this line unfiltered and are later rendered raw.
                this.myConditionList.Add(sp1); ;
                return true;
            }
            else
            {
                return false;
            }
        }

        protected bool hasCondition(ConditionParameter sp1)
        {
            if (sp1 != null)
            {
                foreach (ConditionParameter value in myConditionList)
                {
                    // A stored entry with no name, such as a bracket or logic token, never counts
                    // as a duplicate.
                    if (value.Name != null && value.Name.CompareTo(sp1.Name) == 0
                        && object.Equals(value.mValue1, sp1.mValue1)
                        && value.Compare == sp1.Compare
                        )
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// beginConstruct where subString
        /// </summary>
        public void beginBracket()
        {
            // Opens a group; createWhere writes the bracket and restarts its condition count, so
            // the group's first condition gets no logic word in front of it.
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.mConditionType = ConditionParameterType.Bracket;
            sp1.BeginBracket = true;
            myConditionList.Add(sp1);
        }
        /// <summary>
        /// endConstruct where subString
        /// </summary>
        public void endBracket()
        {
            // Closes a group; the count is not restarted, so a condition added right after this
            // one still gets its own logic word.
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.mConditionType = ConditionParameterType.Bracket;
            sp1.EndBracket = true;
            myConditionList.Add(sp1);
        }
        /// <summary>
        /// 添加逻辑,如对(Name=1 ) (Value=5)两个条件添加 LogicType.And将会形成
        /// (Name=1 ) and (Value=5)
        /// </summary>
        public void addLogic(LogicType logicType)
        {
            // Ignored on an empty list, so WHERE can't begin with a logic word. The next condition
            // writes its own logic word too unless a beginBracket comes between them:
            // beginBracket, A, endBracket, addLogic(And), beginBracket, B, endBracket gives "( A )
            // AND ( B )".
            if (myConditionList.Count == 0) return;
            ConditionParameter sp1 = new ConditionParameter(this);
            sp1.mConditionType = ConditionParameterType.Logic;
            sp1.Logic = logicType;
            myConditionList.Add(sp1);
        }


        /// <summary>
        /// create field names of sql selected
        /// </summary> 
        /// <returns></returns>
        private string createSelectField()
        {
            if (mySelectDict == null || mySelectDict.Count == 0)
            {
                // With no select fields the list is " * "; otherwise the fields are joined with
                // commas and padded with a space on each side.
                return " * ";
            }

            List<string> fieldsList = new List<string>();
            foreach (SelectParameter sp1 in mySelectDict.Values)
            {
                // aliasPrefix and alias come from SelectParameter, so a field without an alias
                // adds only what those two members return.
                fieldsList.Add(sp1.getName(false, false) + sp1.aliasPrefix + sp1.alias);
            }

            return " " + String.Join(",", fieldsList.ToArray()) + " ";
        }

        /// <summary>
        /// 创建分页查询语句
        /// </summary>
        /// <returns></returns>
        public String createPageSelect(String tableName)
        {
            // Paging needs a stable order. Without one, every Key select field is added ascending,
            // and these entries stay in myOrderList for later statements.
            if (myOrderList == null || myOrderList.Count == 0)
            {
                foreach (SelectParameter param in this.mySelectDict.Values)
                {
                    if (param.Key)
                    {
                        this.addOrder(param.Name, true, 0);
                    }
                }
                if (myOrderList == null || myOrderList.Count == 0)
                {
                    throw (new DBProxyException("读取分页数据必须指定至少一个排序字段或关键字段"));
                }
            }
            // Assigning through the setter checks and brackets the name again; a name already in
            // brackets is left as it is.
            this.objectName = tableName;
            if (pageSize <= 0)
            {
                info = "每页行数不能小于等于0,请重新设置每页行数";
                throw (new DBProxyException(info));
            }

            // Three nested SELECTs: the inner one takes the first pageSize*(pageNow+1) rows in
            // order, the middle one takes the last currentPageSize of them by the reversed order,
            // and the outer one restores the order.
            StringBuilder rReturnSelect = new StringBuilder();
            rReturnSelect.Append("SELECT * FROM (")
                .Append("SELECT TOP {1} * FROM (");
            rReturnSelect.Append("SELECT TOP {2} {0} FROM {3} {4} {5}   ");
            rReturnSelect.Append(this.createOrder());
            rReturnSelect.Append(") AS t1 ").Append(this.createReverseOrder());
            rReturnSelect.Append(") AS t2 ").Append(this.createOrder());

            string strSelect = createSelectField();
            string strWhere = createWhere();
            string GroupBy = createGroup();

            // For example, 45 records, pageSize 20 and pageNow 2 give an inner TOP 60 and a middle
            // TOP 45 % 20 = 5, which returns rows 41 to 45. Without a join the table gets the
            // alias t0.
            return string.Format(rReturnSelect.ToString(), strSelect, this.currentPageSize, this.pageSize * (this.pageNow + 1), this.mJoinParent ? this.createFrom() : this.createFrom() + " AS t0", strWhere, GroupBy);
        }

        /// <summary>
        /// 设置Select前缀语句,一般用于MSSQL数据优化查询语句设置
        /// </summary>
        /// <param name="pPrefix"></param>
        public void setSelectPrefix(String pPrefix)
        {
            // Used by the next createSelect or createInsertSelect only, which then clear it.
            _selectPrefix = pPrefix;
        }
        /// <summary>
        /// 设置Select前缀语句,一般用于MSSQL数据优化查询语句设置
        /// </summary>
        /// <param name="pPrefix"></param>
        public void setSelectPrefix(EMSqlPrefix pPrefix)
        {
            // Stores the enum member's name as the prefix text.
            _selectPrefix = pPrefix.ToString();
        }

        public String createSelect(String tableName)
        {
            objectName = tableName;
            return this.createSelect();
        }

        /// <summary>
        /// create a select sql string
        /// </summary>
        /// <returns></returns>
        public String createSelect()
        {
            // Builds "SELECT [prefix] [top n] fields FROM from [WHERE ...] [GROUP BY ...] [ORDER
            // BY ...]" from the current state; nothing is cleared afterwards except the prefix.
            StringBuilder rSelect = new StringBuilder("SELECT");
            if (!string.IsNullOrEmpty(_selectPrefix))
            {
                rSelect.Append(" ").Append(_selectPrefix).Append(" ");
                _selectPrefix = string.Empty;
            }
            if (this.pageSize > 0)
            {
                rSelect.Append(" ").Append(" top ").Append(this.pageSize);
            }

            // This branch gives the same " * " that createSelectField would return for an empty
            // dictionary.
            if (mySelectDict == null || mySelectDict.Count == 0)
            {
                rSelect.Append(" * ");
                rSelect.Append(" ").Append(" FROM ").Append(this.createFrom());
            }
            else
            {
                string selectfield = createSelectField();
                rSelect.Append(selectfield).Append(" FROM ").Append(this.createFrom());
            }

            string whereSql = createWhere();
            if (whereSql != null && whereSql.Length > 5)
            {
                rSelect.Append(whereSql);
            }

            rSelect.Append(" ").Append(createGroup()).Append(" ");
            rSelect.Append(" ").Append(createOrder()).Append(" ");
            if (currrentDBType == SupportDb.mysql || currrentDBType == SupportDb.oracle)
            {
                rSelect.Append(";");
            }
            return rSelect.ToString();
        }

        public String createDelete(String tableName)
        {
            objectName = tableName;
            return this.createDelete();
        }

        /// <summary>
        /// Throws when no table is set. With no conditions and an empty whereAppend there is no
        /// WHERE, so the statement removes every row.
        /// </summary>
        internal String createDelete()
        {
            if (string.IsNullOrEmpty(objectName))
            {
                throw new DBProxyException("请指定目标表格名称");
            }
            StringBuilder sql = new StringBuilder(" DELETE FROM ");
            sql.Append(" ").Append(this.objectName).Append(" ");
            sql.Append(this.createWhere());
            if (currrentDBType == SupportDb.mysql || currrentDBType == SupportDb.oracle)
            {
                sql.Append(";");
            }

            return sql.ToString();
        }

        /// <summary>
        /// Uses the same condition list as the main table, so the conditions must name columns that
        /// exist in the second table.
        /// </summary>
        public string createDeleteSecondTable()
        {
            if (string.IsNullOrEmpty(mySecondObjectName))
            {
                throw new DBProxyException("请指定目标表格名称");
            }
            StringBuilder sql = new StringBuilder(" DELETE FROM ");
            sql.Append(" ").Append(this.mySecondObjectName).Append(" ");
            sql.Append(this.createWhere());
            if (currrentDBType == SupportDb.mysql || currrentDBType == SupportDb.oracle)
            {
                sql.Append(";");
            }

            return sql.ToString();
        }


        public String createTruncateTable(String pTableName)
        {

            // An empty name keeps the current objectName, which is already bracketed.
            if (!string.IsNullOrEmpty(pTableName))
            {
                objectName = pTableName;
            }
            StringBuilder rTruncateString = new StringBuilder("TRUNCATE TABLE ");
            rTruncateString.Append(this.objectName);
            if (currrentDBType == SupportDb.mysql || currrentDBType == SupportDb.oracle)
            {
                rTruncateString.Append(";");
            }
            return rTruncateString.ToString();
        }
        /// <summary>
        /// Update 语名
        /// </summary>
        /// <returns></returns>
        public HandleResult<String> createUpdate(bool pSecondObject = false)
        {
            // Reports problems through the Failure result and its message text instead of
            // throwing; update() checks mResult and skips execution on failure.
            HandleResult<String> rHandleResult = new HandleResult<string>(EMHandleResult.Failure);
            if (this.myParameterList.Count == 0)
            {
                rHandleResult.mValue = "请添加修改字段以后再创建Sql语句";
                return rHandleResult;
            }
            StringBuilder sql;
            if (pSecondObject)
            {
                sql = new StringBuilder(" UPDATE ");
                sql.Append(this.mySecondObjectName).Append(" SET ");
            }
            else
            {
                sql = new StringBuilder(" UPDATE ");
                sql.Append(this.objectName).Append(" SET ");
            }

            List<string> myList = new List<string>();
            foreach (ValueParameter sp1 in this.myParameterList.Values)
            {
                // Null values: a required field fails the whole update, an optional field whose
                // attribute allows null is written as "= NULL", and any other field is left out.
                if (DataTypeCheck.isAnyNull(sp1.mValue))
                {
                    if (sp1.Need)
                    {
                        rHandleResult.mValue = string.Format("字段{0}不能为空", sp1.getName(false, false));
                        return rHandleResult;
                    }
                    else if (sp1.mFieldInfo.mAllowNull)
                    {
                        myList.Add(sp1.getName(false, false) + "= NULL");
                    }
                    continue;
                }

                string updateField = string.Empty;

                switch (sp1.Type)
                {
                    case ParameterType.normal:
                        updateField = sp1.getName(false, false);
                        // Strings and Guids are put in quotes; strings were already quote-doubled
                        // by addParameter.
                        if (DataTypeCheck.IsString(sp1.mValue) || sp1.mValue is Guid)
                        {
                            updateField += "='" + sp1.mValue.ToString() + "'";
                        }
                        else if (DataTypeCheck.IsNumeric(sp1.mValue))
                        {
                            if (DataTypeCheck.IsFloat(sp1.mValue))
                            {
                                double tempFloat = Convert.ToDouble(sp1.mValue);
                                // NaN and infinity have no SQL literal, so such fields are left
                                // out of the SET list instead of failing the update.
                                if (Double.IsNaN(tempFloat) || Double.IsInfinity(tempFloat))
                                {
                                    continue;
                                }
                            }
                            updateField += "=" + sp1.mValue.ToString();
                        }
                        else if (DataTypeCheck.isEnum(sp1.mValue))
                        {
                            updateField += "=" + Convert.ToInt32(sp1.mValue).ToString();
                        }
                        else if (DataTypeCheck.isDateTime(sp1.mValue))
                        {
                            updateField += "=" + this.getDateTimeFormatForDB(Convert.ToDateTime(sp1.mValue));
                        }
                        else if (DataTypeCheck.isBinary(sp1.mValue))
                        {
                            byte[] temp = null;
                            // SqlBinary and byte[] are both written as 0x followed by
                            // BinaryAccess's hex text.
                            if (sp1.mValue is System.Data.SqlTypes.SqlBinary)
                            {
                                temp = ((System.Data.SqlTypes.SqlBinary)sp1.mValue).Value;
                            }
                            else
                            {
                                temp = (Byte[])sp1.mValue;
                            }

                            string tmpValue = "0x" + BinaryAccess.ToHexString(temp);
                            updateField += "=" + tmpValue;
                        }
                        else if (DataTypeCheck.isBool(sp1.mValue))
                        {
                            // Booleans are written as 1 or 0.
                            int rValue = (Boolean)sp1.mValue ? 1 : 0;
                            updateField += "=" + rValue.ToString();
                        }
                        else
                        {
                            rHandleResult.mValue = "修改字段列表中有无法处理的类型字段";
                            return rHandleResult;
                        }
                        myList.Add(updateField);
                        break;
                    case ParameterType.DBFunction:
                        // DBFunction values are written raw, for example "Updated=" followed by a
                        // function text from addParameterDB.
                        myList.Add(sp1.getName(false, false) + "=" + sp1.mValue.ToString());
                        break;
                }
            }

            // If every field was skipped, for null or NaN values, the result is Failure instead of
            // an UPDATE with an empty SET.
            if (myList.Count <= 0)
            {
                rHandleResult.mValue = "没有需要更新的字段!";
                return rHandleResult;
            }

            sql.Append(String.Join(",", myList.ToArray()));

            // The same condition list gives the WHERE, so without conditions or whereAppend every
            // row is updated.
            sql.Append(" ").Append(this.createWhere());
            if (currrentDBType == SupportDb.mysql || currrentDBType == SupportDb.oracle)
            {
                sql.Append(";");
            }

            rHandleResult.mResult = EMHandleResult.Success;
            rHandleResult.mValue = sql.ToString();
            return rHandleResult;
        }

        public String createInsert(String tableName)
        {
            objectName = tableName;
            return this.createInsert(false);
        }

        /// <summary>
        /// EditorBrowsable Not Browsable
        /// </summary>
        /// <returns></returns>
        internal String createInsert(bool pSecondObject = false)
        {
            // Unlike createUpdate, an empty parameter list and an unsupported value type throw
            // here.
            if (this.myParameterList.Count == 0)
            {
                info = "请添加要增加的记录字段";
                throw new DBProxyException(info);
            }
            StringBuilder sql = new StringBuilder(" INSERT INTO ");
            if (pSecondObject)
            {
                sql.Append(this.mySecondObjectName).Append("(");
            }
            else
            {
                sql.Append(this.objectName).Append("(");
            }
            StringBuilder sqlvalue = new StringBuilder(" VALUES(");

            List<string> fieldsList = new List<string>();
            List<string> valuesList=new List<string>();
            StringBuilder objSql = new System.Text.StringBuilder();
            StringBuilder valueSql = new StringBuilder();
            foreach (ValueParameter sp1 in this.myParameterList.Values)
            {
                objSql = new StringBuilder();
                valueSql = new StringBuilder();
                // Null values are left out, so their columns get the database default; column and
                // value lists only grow together at the end of each pass.
                if (!DataTypeCheck.isAnyNull(sp1.mValue))
                {
                    switch (sp1.Type)
                    {
                        case ParameterType.normal:
                            objSql.Append(sp1.getName(false,false));
                            if (DataTypeCheck.IsString(sp1.mValue) || sp1.mValue is Guid)
                            {
                                valueSql.Append("'").Append(sp1.mValue.ToString()).Append("'");
                            }
                            else if (DataTypeCheck.IsNumeric(sp1.mValue))
                            {
                                if (DataTypeCheck.IsFloat(sp1.mValue))
                                {
                                    double tempFloat = Convert.ToDouble(sp1.mValue);
                                    if (Double.IsNaN(tempFloat) || Double.IsInfinity(tempFloat))
                                    {
                                        // continue comes before both lists are filled, so a NaN or
                                        // infinite float loses its column as well as its value and
                                        // the two lists stay the same length.
                                        continue;
                                    }
                                }
                                valueSql.Append(" ").Append(sp1.mValue.ToString()).Append(" ");
                            }
                            else if (DataTypeCheck.isEnum(sp1.mValue))
                            {
                                valueSql.Append(" ").Append(Convert.ToInt32(sp1.mValue)).Append(" ");
                            }
                            else if (DataTypeCheck.isDateTime(sp1.mValue))
                            {
                                valueSql.Append(this.getDateTimeFormatForDB(Convert.ToDateTime(sp1.mValue)));
                            }
                            else if (DataTypeCheck.isBinary(sp1.mValue))
                            {
                                byte[] temp = null;
                                if (sp1.mValue is System.Data.SqlTypes.SqlBinary)
                                {
                                    temp = ((System.Data.SqlTypes.SqlBinary)sp1.mValue).Value;
                                }
                                else
                                {
                                    temp = (Byte[])sp1.mValue;
                                }
                                string tmpValue = "0x" + BinaryAccess.ToHexString(temp);
                                valueSql.Append(" ").Append(tmpValue).Append(" ");
                            }
                            else if (DataTypeCheck.isBool(sp1.mValue))
                            {
                                int rValue = (Boolean)sp1.mValue ? 1 : 0;
                                valueSql.Append(" ").Append(rValue.ToString()).Append(" ");
                            }
                            else
                            {
                                info = "添加记录字段中有无法识别的类型字段";
                                throw new DBProxyException(info);
                            }
                            break;
                        case ParameterType.DBFunction:
                            objSql.Append(sp1.getName(false,false));
                            valueSql.Append(" ").Append(sp1.mValue.ToString());
                            break;
                    }
                    fieldsList.Add (objSql.ToString());
                    valuesList.Add (valueSql.ToString());
                }
            }

            sql.Append(string.Join(",", fieldsList.ToArray())).Append(")");
            sqlvalue.Append(string.Join(",", valuesList.ToArray())).Append(")");
            sql.Append(" ").Append(sqlvalue.ToString());
            if (currrentDBType == SupportDb.mysql || currrentDBType == SupportDb.oracle)
            {
                sql.Append(";");
            }
            return sql.ToString();
        }


        public void insert(String pTableName)
        {
            // An empty name keeps the current objectName.
            if(!string.IsNullOrEmpty(pTableName)) objectName = pTableName;
            insert(false);
        }
        /// <summary>
        /// 插入语句
        /// </summary>
        public virtual void insert(bool pReturnIdentity = false)
        {
            if (this.myParameterList.Count == 0)
            {
                throw (new DBProxyException("请先设置要添加的数据字段!"));
            }
            // Stored before the statement is built and run, so the execution step sees the flag
            // for this insert.
            this.myReturnIdentity = pReturnIdentity;
            string sqlString = this.createInsert(false);
            this.executeNonQuery(sqlString);
        }

        /// <summary>
        /// 插入副表
        /// </summary>
        internal virtual void insertSecond(bool pReturnIdentity = false)
        {
            if (this.myParameterList.Count == 0)
            {
                throw (new DBProxyException("请先设置要添加的数据字段!"));
            }
            this.myReturnIdentity = pReturnIdentity;
            string sqlString = this.createInsert(true);
            this.executeNonQuery(sqlString);
        }

        public void update(String pTableName)
        {
            if (!string.IsNullOrEmpty(pTableName)) objectName = pTableName;
            update();
        }
        /// <summary>
        /// 更新语句
        /// </summary>
        public virtual void update()
        {
            if (this.myParameterList.Count == 0)
            {

                throw (new DBProxyException("请先设置要修改的数据字段!"));
            }

            // A Failure result from createUpdate is dropped silently: nothing runs, and the reason
            // is only in sqlString.mValue.
            HandleResult<string> sqlString = this.createUpdate(false);
            if (sqlString.mResult == EMHandleResult.Success)
            {
                this.executeNonQuery(sqlString.mValue);
            }
        }

        /// <summary>
        /// 更新子表
        /// </summary>
        internal virtual void updateSecond()
        {
            if (this.myParameterList.Count == 0)
            {

                throw (new DBProxyException("请先设置要修改的数据字段!"));
            }

            // Same as update but aimed at the second table, through createUpdate(true).
            HandleResult<string> sqlString = this.createUpdate(true);
            if (sqlString.mResult == EMHandleResult.Success)
            {
                this.executeNonQuery(sqlString.mValue);
            }
        }
        /// <summary>
        /// 删除语句
        /// </summary>
        public virtual void delete(String tableName)
        {
            // Goes through the objectName setter, so the name is checked and bracketed before the
            // DELETE is built.
            objectName = tableName;
            delete();
        }

        public virtual void delete()
        {
            string sqlString = this.createDelete();
            this.executeNonQuery(sqlString);
        }

        /// <summary>
        /// 删除次表数据
        /// </summary>
        public virtual void deleteSecond()
        {
            string sqlString = this.createDeleteSecondTable();
            this.executeNonQuery(sqlString);
        }

        public virtual void TruncateTable()
        {
            TruncateTable(this.objectName);
        }

        public virtual void TruncateTable(String pTableName)
        {
            // The name is checked for characters the filter would change and then bracketed;
            // TruncateTable() passes the already bracketed objectName, which packetObjec leaves as
            // it is.
            this.checkInvalidChar(pTableName, pTableName);
            string sqlString = "TRUNCATE TABLE " + this.packetObjec(pTableName);
            this.executeNonQuery(sqlString);
        }

        public virtual void dropTable(String pTableName)
        {
            this.checkInvalidChar(pTableName, pTableName);
            // Same check and brackets as TruncateTable before the DROP runs.
            string sqlString = "DROP TABLE " + this.packetObjec(pTableName);
            this.executeNonQuery(sqlString);
        }

        /// <summary>
        /// Create a Group by statement
        /// </summary>
        /// <returns></returns>
        protected String createGroup()
        {
            // With entries a and b this gives " GROUP BY a,b "; with none it gives an empty
            // string.
            if (myGroupList.Count == 0) { return string.Empty; }
            StringBuilder rGroupSql = new StringBuilder(" GROUP BY ");

            ParameterBase sp;
            for (int i = 0; i < myGroupList.Count - 1; i++)
            {
                sp = myGroupList[i];
                rGroupSql.Append(sp.getName(false, false)).Append(",");
            }
            sp = myGroupList[myGroupList.Count - 1];
            rGroupSql.Append(sp.getName(false, false)).Append(" ");
            return rGroupSql.ToString();
        }


        /// <summary>
        /// Create a sqlReader,then return it
        /// </summary>
        /// <returns></returns>
        protected virtual IDataReader read()
        {
            // Builds the SELECT from the current state and leaves connection handling to the
            // subclass's executeReader.
            string strSql = this.createSelect();
            return this.executeReader(strSql);
        }

        /// <summary>
        /// 读取数据表内容,如果为Null返回默认值
        /// </summary>
        /// <param name="pFieldName"></param>
        /// <param name="pDefaultValue"></param>
        /// <returns></returns>
        public object readValue(String pFieldName, object pDefaultValue)
        {
            // Only a null from readValue is replaced; DBNull is returned as it is.
            object value1 = readValue(pFieldName);
            if (value1 == null)
            {
                return pDefaultValue;
            }
            else
            {
                return value1;
            }
        }

        public IDataReader read(String tableName)
        {
            // Refuses a missing name here, before the objectName setter would fail on it.
            if (string.IsNullOrEmpty(tableName))
            {
                throw (new DBProxyException("Table name is empty or null"));
            }
            this.objectName = tableName;
            return read();
        }

        public IDataReader read(String tableName, IDbConnection sqlConn)
        {
            // Replaces the agent's connection without closing the previous one.
            this.connection = sqlConn;
            this.objectName = tableName;
            return read();
        }

        protected virtual IDataReader readPage()
        {
            // The record count must be known before createPageSelect, because currentPageSize, the
            // middle TOP, depends on it.
            this._RecordCount = this.getCount();
            string strSql = createPageSelect(this.objectName);
            return this.executeReader(strSql);
        }

        public IDataReader readPage(String tableName)
        {
            this.objectName = tableName;
            return this.readPage();
        }

        public IDataReader readPage(String tableName, IDbConnection sqlConn)
        {
            this.connection = sqlConn;
            return readPage(tableName);
        }


        public virtual DataTable select()
        {
            return this.executeSelect(createSelect());
        }

        public virtual DataTable select(String tableName)
        {
            // Checked once with the generic message and then again by the objectName setter.
            this.checkInvalidChar(tableName, "表格名称");
            this.objectName = tableName;
            return this.select();
        }

        public virtual DataSet selectDS(String tableName)
        {
            this.objectName = tableName;
            return this.executeSelectDS(createSelect());
        }

        protected virtual DataSet selectPageDS()
        {
            // Same order as readPage: count first, then the paged SELECT.
            this._RecordCount = this.getCount();
            string strSql = this.createPageSelect(this.objectName);
            return this.executeSelectDS(strSql);
        }

        public virtual DataSet selectPageDS(String tableName)
        {
            this.objectName = tableName;
            return this.selectPageDS();
        }

        public virtual String selectPageToTable(DataTable table1, String tableName)
        {
            this.objectName = tableName;
            // Sets the record count before building the page SQL, for the same reason as readPage.
            this._RecordCount = this.getCount();
            String tmp = this.createPageSelect(this.objectName);
            return this.executeSelectToTable(table1, tmp);
        }
        #endregion

        #region sqlString
        
        /// <summary>
        /// 执行指定索引的语句.
        /// </summary>
        /// <param name="index"></param>
        /// <param name="pClearSqlString"></param>
        public virtual void executeSqlString(int index, bool pClearSqlString = false)
        {
            // Takes the upgradeable read lock so that the optional removal can take the write lock
            // without releasing the read; the SQL itself runs after every lock is released.
            string tmpSql = null;
            mSqlListRWLock.EnterUpgradeableReadLock(); //加上读锁
            try
            {
                // An index outside the list throws ArgumentOutOfRangeException from the ArrayList
                // before this null check.
                if ((string)this.mySqlList[index] == null)
                {
                    throw (new Exception("指定索引的执行语句不存在"));
                }
                tmpSql = (string)this.mySqlList[index]; //提取

                if (pClearSqlString) //移除
                {
                    mSqlListRWLock.EnterWriteLock();
                    try
                    {
                        // Removing shifts every later entry down by one, so indexes held by
                        // callers change after a clearing execute.
                        mySqlList.RemoveAt(index);
                    }
                    finally
                    {
                        mSqlListRWLock.ExitWriteLock();
                    }
                }
            }
            finally //释放
            {
                mSqlListRWLock.ExitUpgradeableReadLock();
            }

            // An empty entry is skipped without error.
            if (!string.IsNullOrEmpty(tmpSql))
            {
                this.executeNonQuery(tmpSql);
            }
        }

        //执行返回一个数值的SqlString
        public virtual Object executeSclarSqlString(int index)
        {
            // Reads the entry under a plain read lock and never removes it, then runs it through
            // executeSclar outside the lock; an empty entry gives null.
            string tmpSql = string.Empty;
            mSqlListRWLock.EnterReadLock(); //加上读锁
            try
            {
                if ((string)this.mySqlList[index] == null)
                {
                    throw (new Exception("指定索引的执行语句不存在"));
                }
                tmpSql = (string)this.mySqlList[index]; //提取

            }
            finally //释放
            {
                mSqlListRWLock.ExitReadLock();
            }
            if (!string.IsNullOrEmpty(tmpSql))
            {
                return executeSclar(tmpSql);
            }

            return null;
        }
        //执行返回一个数值的SqlString
        public virtual Object executeSclarFirstSqlString()
        {
            // Refuses an empty batch with a plain Exception before delegating with index 0.
            if(mySqlList.Count==0)
            {
                throw (new Exception("指定索引的执行语句不存在"));
            }
            return executeSclarSqlString(0);
        }

        /// <summary>
        /// Runs one batch entry on the given command, split on "\r\nGO". Every line feed is then
        /// removed from each piece, and the positive affected counts are added up; the result is
        /// always Success.
        /// </summary>
        protected HandleResult<int> executeSqlStringInternel(string pSql, IDbCommand pCmd)
        {
            HandleResult<int> rResult = new HandleResult<int>(EMHandleResult.Success);
            if (string.IsNullOrEmpty(pSql))
            {
                return rResult;
            }
            // For example, "A\r\nGO\r\nB" splits into "A" and "\r\nB"; removing line feeds turns
            // the second piece into "\rB" before it runs.
            string[] lineInBatch = pSql.Split(new string[] { "\r\nGO" },StringSplitOptions.RemoveEmptyEntries);
            if (lineInBatch.Length== 0)
            {
                return rResult;
            }

            foreach (string rLine in lineInBatch)
            {
                if(!string.IsNullOrEmpty(rLine))
                {
                    string lineString = rLine.Replace("\n", "");
                    if(!string.IsNullOrEmpty(lineString))
                    {
                        pCmd.CommandText = lineString;
                        int rAffect=pCmd.ExecuteNonQuery();
                        // Counts of 0 or less, such as -1 for statements that report no row count,
                        // are not added.
                        if(rAffect>0)
                        {
                            rResult.mValue += rAffect;
                        }
                    }
                } 
            }

           
            return rResult;
        }

        #endregion sqlString

        #region 其他方法

        /// <summary>
        /// 获取指定表格的记录数
        /// </summary>
        /// <param name="tableName"></param>
        /// <returns></returns>
        public int getCount(string tableName)
        {
            // Goes through the objectName setter, so the name is checked and bracketed before
            // counting.
            objectName = tableName;
            return getCount();
        }

        /// <summary>
        /// 执行Sql过滤,将'用''替换过滤Sql注入
        /// </summary>
        /// <param name="strSql"></param>
        /// <returns></returns>
        [Obsolete("请使用filterParameterSQL来代替str2Sql")]
        public String str2Sql(string strSql)
        {
            return this.filterParameterSQL(strSql);
        }
        /// <summary>
        /// 参数值格式化过滤.
        /// </summary>
        /// <param name="strSql"></param>
        /// <returns></returns>
        public virtual String filterParameterSQL(string strSql)
        {
            // A null gives an empty string and sets info instead of throwing.
            if (strSql == null)
            {
                info = "不允许传入null值的字符串类型";
                return string.Empty;
            }
            // Doubles each single quote, so O'Brien becomes O''Brien; this is the only change the
            // base version makes.
            string strTEMP = strSql.Replace("'", "''");
            return strTEMP;
        }

        /// <summary>
        /// //用于Like条件的情况
        /// **************************************
        /// [%]       Match any string of zero or more characters.
        /// _ Uses an underscore (_) to match any single character.
        /// [ ] Uses square brackets ([ ]) to match as single character or a range of characters. 
        /// [^] Uses a caret (^) to match any single character not specified within the range list.
        /// The caret must be placed immediately inside the left bracket. [[]
        /// **********************************************************
        /// SELECT au_id, au_lname, au_fname, 
        /// CASE
        /// WHEN au_lname LIKE '[CK]ars[eo]n' THEN 'Cars(e) or Karsen'
        /// WHEN au_lname LIKE 'Hunter' THEN 'Hunter'
        /// WHEN au_lname LIKE 'McBadden' THEN 'McBadden'
        /// ELSE 'Other Author'
        /// END
        /// FROM pubs.dbo.authors
        /// ORDER BY au_id
        /// </summary>
        /// <param name="strSql"></param>
        /// <returns></returns>

        public virtual string filterConditionSQL(string strSql)
        {
            // Null gives an empty string, with info set, as in filterParameterSQL.
            if (strSql == null)
            {
                info = "不允许传入null值的字符串类型";
                return string.Empty;
            }
            //'用''替换   
            string strTEMP = strSql.Replace("'", "''");
            // '[' is replaced before '%' and '^' so that the brackets added for those two are not
            // escaped again; for example "5%[a]" becomes "5[%][[]a]".
            strTEMP = strTEMP.Replace("[", "[[]");
            strTEMP = strTEMP.Replace("%", "[%]");
            strTEMP = strTEMP.Replace("^", "[^]");
            return strTEMP;
        }

        protected void checkInvalidChar(string str1, string msg)
        {
            // Compares the filtered text with the input ignoring case, so any change the filter
            // makes, a quote in the base version, throws.
            if (string.Compare(this.filterParameterSQL(str1), str1, true) != 0)
            {
                info = msg + "含有系统不允许字符";
                throw (new DBProxyException(info));
            }
        }

        protected String packetObjec(String pObject)
        {
            // A name made only of spaces is refused; the 256-character limit is measured on the
            // untrimmed input.
            if (string.IsNullOrEmpty(pObject.Trim()))
            {
                throw (new DBProxyException("数据库目标对像不允许为空"));
            }

            if (pObject.Length > 256)
            {
                throw (new DBProxyException("数据库目标对像长度不能超过256"));
            }

            String rReturn = "";
            // Brackets are added only where missing, so "Tank" becomes "[Tank]", "[Tank]" is left
            // as it is, and "dbo.Tank" becomes "[dbo.Tank]".
            if (pObject[0] != '[')
            {
                rReturn = "[" + pObject;
            }
            else
            {
                rReturn = pObject;
            }

            if (pObject[pObject.Length - 1] != ']')
            {
                rReturn += "]";
            }

            return rReturn;
        }


        [Obsolete("此方法将淘汰,请使用addSelectFromTable方法")]
        public void addFieldFromTable(DataTable table1)
        {
            addSelectFromTable(table1);
        }
        /// <param name="pTable">此表格如果已经有TableName属性会自动设置objectName属性</param>
        public void addSelectFromTable(DataTable pTable)
        {
            // Replaces every select field and the table name; an empty TableName makes the
            // objectName setter throw.
            this.clearSelect();
            this.objectName = pTable.TableName;
            foreach (DataColumn dc in pTable.Columns)
            {
                // Unique columns become key selects, which createPageSelect can use as the default
                // paging order.
                if (dc.Unique)
                {
                    this.addKeySelect(dc.ColumnName);
                }
                else
                {
                    this.addSelect(dc.ColumnName);
                }
            }
        }

        public virtual void closeReader(IDataReader reader)
        {
            if (reader != null)
            {
                if (!reader.IsClosed)
                {
                    reader.Close();
                }
                // Only the local parameter is set to null; the caller's reference is unchanged.
                reader = null;
            }
        }

        public bool selectOne()
        {
            // Builds the SELECT from the current state and loads the first row into the select
            // fields.
            return this.executeSelectOne(this.createSelect());
        }
        public bool selectOne(string tableName)
        {
            this.objectName = tableName;
            return executeSelectOne(this.createSelect());
        }

        protected virtual bool executeSelectOne(string strSql)
        {
            // Opens the connection first and records its state, so the reader works even when it
            // was closed, and connectionEnd in the finally block closes it only if this call
            // opened it.
            connectionBegin();

            IDataReader rReader = this.executeReader(strSql);
            try
            {
                // Only the first row is read; each select key must be a column name in the result,
                // so for an aliased field the key is its name and not the alias.
                if (rReader.Read())
                {
                    foreach (string key in this.mySelectDict.Keys)
                    {
                        // Writing through the indexer stores each value on its select field, where
                        // the caller reads it back with this[key].
                        this[key] = rReader[key];
                    }
                    this._RecordCount = 1;

                    return true;
                }
                else
                {
                    this._RecordCount = 0;
                    this.info = "未读取纪录";
                    return false;
                }
            }
            finally
            {
                // Closes the reader before connectionEnd, so the connection is not closed under an
                // open reader.
                rReader.Close();
                connectionEnd();
            }
        }

        #region override selectTable

        //use myFieldList read DataRecord,一般用于读取不分页数据
        public void selectToDSB(DataSet ds1, String tableName)
        {
            this.checkInvalidChar(tableName, "表格名称");
            this.objectName = tableName;
            // The SELECT is built again here from the current state, just before the result is
            // filled into ds1.
            this.executeSelectToDS(ds1, this.createSelect());//重新设置执行语句防止引起异常
        }

        public String selectToTable(DataTable table1, String tableName)
        {
            this.objectName = tableName;
            String tmp = this.createSelect();
            return this.executeSelectToTable(table1, tmp);
        }

        public String selectToTable(DataTable table1)
        {
            // Refuses to run without a table name, because createFrom would otherwise produce an
            // empty FROM.
            if (string.IsNullOrEmpty(this.objectName))
            {
                throw (new Exception("Table name is empty"));
            }
            String tmp = this.createSelect();
            return this.executeSelectToTable(table1, tmp);
        }

        #endregion

        #region dataSet Property

        /// <summary>
        /// 获取成员的数据集对象
        /// </summary>
        public DataSet dataSet
        {
            get
            {
                // Created on first read, so the getter never returns null unless null was assigned
                // through the setter.
                if (myDataSet == null)
                {
                    myDataSet = new DataSet();
                }
                return myDataSet;
            }
            set { myDataSet = value; }
        }

        public DataTable selectPage( string tableName )
        {
            this.objectName = tableName;
            // Counts before building the page SQL, because the middle TOP depends on the record
            // count.
            this._RecordCount = this.getCount();
            string sqlString = this.createPageSelect(tableName);
            return this.executeSelect(sqlString);
        }

        #endregion dataSet Property

        #endregion 其他方法

        #region 字表处理

        /// <summary>
        /// 获取的页数
        /// </summary>
        /// <param name="nRowCount"></param>
        /// <param name="nPageSize"></param>
        /// <returns></returns>
        protected int getPageCount(int nRowCount, int nPageSize)
        {
            if (nPageSize == 0)
            {
                throw new DBProxyException("分页查询时,PageSize不能为0");
            }
            // Integer division rounded up: 41 rows with page size 20 give 2 whole pages plus 1 for
            // the leftover row, so 3.
            int nPageSum = nRowCount / nPageSize;
            if (nRowCount % nPageSize > 0)
            {
                nPageSum++;
            }
            return nPageSum;
        }

        /// <summary>
        /// 当前页中数据条数
        /// </summary>
        public int currentPageSize
        {
            get
            {
                // Every page before the last is full.
                if (this.mPageIndex < (this.pageCount - 1))
                {
                    return this.pageSize;
                }

                // The last page holds the remainder, or a full page when the count divides evenly:
                // 45 rows of 20 give 5, and 40 rows give 20. With 0 records this still returns
                // pageSize.
                int temp = this.recordCount % this.pageSize;
                if (temp == 0) return this.pageSize;
                return temp;
            }
        }

        /// <summary>
        /// 创建SELECT查询的WHERE字句
        /// </summary>
        /// <returns></returns>
        internal string createWhere()
        {
            // Returns "" when there are no conditions and no whereAppend. Otherwise it returns "
            // WHERE " followed by the conditions in list order, with whereAppend added with AND.
            if (myConditionList.Count > 0)
            {
                StringBuilder sql = new StringBuilder(" WHERE ");
                ConditionParameter sp1;
                // Counts the conditions written since the start or the last begin bracket; only
                // the first of them is written without its logic word.
                int index = 0;//记录次条件
                for (int i = 0; i < myConditionList.Count; i++)
                {
                    sp1 = myConditionList[i];
                    sql.Append(" ");
                    switch (sp1.mConditionType)
                    {
                        case ConditionParameterType.Bracket:
                            sql.Append(sp1.BeginBracketString);
                            sql.Append(sp1.EndBracketString);
                            if (sp1.BeginBracket)
                            {
                                index = 0;
                            }
                            break;
                        case ConditionParameterType.Logic:
                            sql.Append(" ").Append(sp1.LogicString).Append(" ");
                            break;
                        case ConditionParameterType.Condition:
                        case ConditionParameterType.DBFunction:
                            if (index != 0)
                            {
                                sql.Append(" ").Append(sp1.LogicString).Append(" ");
                            }
                            index++;
                            if (sp1.Compare == CompareType.BitContain)
                            {
                                // BitContain renders "(name<compare text>value)>0" for int and
                                // enum values only; a value of another type writes nothing after
                                // the logic word.
                                if (DataTypeCheck.IsInt(sp1.mValue1) || DataTypeCheck.isEnum(sp1.mValue1))
                                {
                                    sql.Append("(").Append(sp1.getName(false, false)).Append(sp1.getCompareString()).Append(Convert.ToInt32(sp1.mValue1)).Append(")>0");
                                }
                            }
                            else if (sp1.Compare == CompareType.Between || sp1.Compare == CompareType.NotBetween)
                            {
                                createBetweenWhere(sql, sp1);
                            }
                            else if(sp1.Compare==CompareType.Mod)
                            {
                                sql.Append("(").Append(sp1.getName(false, false)).Append(sp1.getCompareString()).Append(Convert.ToInt32(sp1.mValue1)).Append(")=").Append(Convert.ToInt32(sp1.mValue2));
                            }
                            else
                            {
                                sql.Append(sp1.getName(false, false)).Append(" ");

                                // The value's type picks the literal format; strings are tested
                                // before dates and numbers before enums, so the first matching
                                // test wins.
                                if (DataTypeCheck.IsString(sp1.mValue1) || sp1.mValue1 is Guid)
                                {
                                    // A DBFunction string is written raw in parentheses; a plain
                                    // string is quoted and was already filtered in
                                    // addConditionBase.
                                    if (sp1.mConditionType == ConditionParameterType.DBFunction)
                                    {
                                        sql.Append(sp1.getCompareString()).Append(" (").Append(sp1.mValue1.ToString()).Append(")");
                                    }
                                    else
                                    {
                                        sql.Append(sp1.getCompareString()).Append(" '").Append(sp1.mValue1.ToString()).Append("'");
                                    }
                                }
                                else if (DataTypeCheck.isDateTime(sp1.mValue1))
                                {
                                    createDateTimeWhere(sql, sp1);
                                }
                                else if (DataTypeCheck.IsNumeric(sp1.mValue1))
                                {
                                    sql.Append(sp1.getCompareString()).Append(" ").Append(sp1.mValue1);
                                }
                                else if (DataTypeCheck.isEnum(sp1.mValue1))
                                {
                                    sql.Append(sp1.getCompareString()).Append(" ").Append(Convert.ToInt32(sp1.mValue1));
                                }
                                else if (DataTypeCheck.isBinary(sp1.mValue1))
                                {
                                    byte[] tmp = null;
                                    if (sp1.mValue1 is System.Data.SqlTypes.SqlBinary)
                                    {
                                        tmp = ((System.Data.SqlTypes.SqlBinary)sp1.mValue1).Value;
                                    }
                                    else
                                    {
                                        tmp = (Byte[])sp1.mValue1;
                                    }

                                    string tmpValue = "0x" + BinaryAccess.ToHexString(tmp);
                                    sql.Append(sp1.getCompareString()).Append(" ").Append(tmpValue);
                                }
                                else if (DataTypeCheck.IsNull(sp1.mValue1) || DataTypeCheck.IsDBNull(sp1.mValue1))
                                {
                                    // Null and DBNull use getNullCompareString, which gives
                                    // null-aware comparison text in place of the plain operator.
                                    sql.Append(sp1.getNullCompareString()).Append(" ").Append(" null ");
                                }
                                else if (DataTypeCheck.isBool(sp1.mValue1))
                                {
                                    // Booleans compare as 1 or 0, matching how INSERT and UPDATE
                                    // write them.
                                    int rValue = (Boolean)sp1.mValue1 ? 1 : 0;
                                    sql.Append(sp1.getCompareString()).Append(" ").Append(rValue.ToString());
                                }
                                else if (DataTypeCheck.IsList(sp1.mValue1))
                                {
                                    createListWhere(sql, sp1);
                                }
                                else
                                {
                                    // Any other type sets info and throws, so an unsupported
                                    // condition value fails the whole statement.
                                    info = "条件字段中有无法识别的字段类型:" + sp1.mValue1.GetType().ToString();
                                    throw new DBProxyException(info);
                                }
                            }
                            break;
                        default:
                            break;
                    }

                }
                // whereAppend is added only when it is longer than 3 characters, after all
                // conditions.
                if (whereAppend.Length > 3)
                {
                    sql.Append(" AND ").Append(whereAppend);
                }

                // " WHERE " is 7 characters, so this drops only the bare keyword; each list item
                // adds at least a space, so a non-empty list always passes.
                if (sql.Length > 7)//一个where 7个字节
                {
                    return sql.ToString();
                }
                return string.Empty;
            }
            // With no conditions, any non-empty whereAppend becomes the whole WHERE clause.
            if (whereAppend.Length > 0)
            {
                return " WHERE " + whereAppend;
            }
            return string.Empty;
        }

        protected virtual void createDateTimeWhere(StringBuilder pWhere, ConditionParameter pSP)
        {
            // The literal comes from the subclass's getDateTimeFormatForDB, so the date format
            // depends on the database.
            pWhere.Append(pSP.getCompareString()).Append(this.getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue1)));
        }

        /// <summary>
        /// Renders the list as " (v1,v2,...)" after the compare text: numbers raw, enums as ints,
        /// anything else quoted with quotes doubled. For example [1,2,3] gives " (1,2,3)" and
        /// ["a","b'c"] gives " ('a','b''c')"; an empty list gives " ()".
        /// </summary>
        protected virtual void createListWhere(StringBuilder pWhere, ConditionParameter pSP)
        {
            IEnumerator tmpEn = (pSP.mValue1 as IEnumerable).GetEnumerator();
            StringBuilder lBuilder = new StringBuilder(" (");
            bool first = true;
            while (tmpEn.MoveNext())
            {
                if (first)
                {
                    first = false;
                }
                else
                {
                    lBuilder.Append(",");
                }
                if (DataTypeCheck.IsNumeric(tmpEn.Current))
                {
                    lBuilder.Append(tmpEn.Current.ToString());
                }
                else if (DataTypeCheck.isEnum(tmpEn.Current))
                {
                    lBuilder.Append(Convert.ToInt32(tmpEn.Current).ToString());
                }
                else
                {
                    lBuilder.Append("'").Append(this.filterParameterSQL(tmpEn.Current.ToString())).Append("'");
                }
            }
            lBuilder.Append(")");
            pWhere.Append(pSP.getCompareString()).Append(lBuilder.ToString());
        }

        protected virtual void createBetweenWhere(StringBuilder pWhere, ConditionParameter pSP)
        {

            // Numbers and enums are written with ToString when both values qualify, for example
            // "(Level<compare text>1 AND 5)". If only the first value is numeric, nothing is
            // appended.
            if (DataTypeCheck.IsNumeric(pSP.mValue1) || DataTypeCheck.isEnum(pSP.mValue1))
            {
                if (DataTypeCheck.IsNumeric(pSP.mValue2) || DataTypeCheck.isEnum(pSP.mValue2))
                {
                    pWhere.Append("(").Append(pSP.getName(false, false)).Append(pSP.getCompareString()).Append(pSP.mValue1.ToString()).Append(" AND ").Append(pSP.mValue2.ToString()).Append(")");
                }
            }
            else if (DataTypeCheck.isDateTime(pSP.mValue1) && DataTypeCheck.isDateTime(pSP.mValue2))
            {
                pWhere.Append("(").Append(pSP.getName(false, false)).Append(pSP.getCompareString())
                     .Append(this.getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue1))).Append(" AND ")
                     .Append(this.getDateTimeFormatForDB(Convert.ToDateTime(pSP.mValue2))).Append(")");
            }
            else if (pSP.mConditionType == ConditionParameterType.DBFunction)
            {
                pWhere.Append("(").Append(pSP.getName(false, false)).Append(pSP.getCompareString()).Append(pSP.mValue1.ToString()).Append(" AND ").Append(pSP.mValue2.ToString()).Append(")");
            }
            else
            {
                // Anything else is quoted as given; these strings were quote-doubled or escaped in
                // addConditionBase.
                pWhere.Append("(").Append(pSP.getName(false, false)).Append(pSP.getCompareString())
                    .Append("'").Append(pSP.mValue1).Append("'").Append(" AND ")
                    .Append("'").Append(pSP.mValue2).Append("'").Append(")");
            }
        }

        /// <summary>
        /// 以下方法用于Clear相关资源缓冲
        /// </summary>
        public void clearSelect()
        {
            // Each clear method recreates its collection when it finds null, so a collection set
            // to null through a property, such as conditions, can be used again.
            if (mySelectDict == null)
            {
                mySelectDict = new Dictionary<string, SelectParameter>();
            }
            else if (mySelectDict.Count > 0)
            {
                this.mySelectDict.Clear();
            }
        }
        /// <summary>
        /// 清理关键属性
        /// </summary>
        public void clearKeyField()
        {
            if (this.myKeyField == null)
            {
                this.myKeyField = new Dictionary<string, SelectParameter>();
            }
            else
            {
                if (this.myKeyField.Count > 0)
                {
                    this.myKeyField.Clear();
                }
            }
        }

        /// <summary>
        /// Clears INSERT and UPDATE values only; select fields and conditions stay.
        /// </summary>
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

        /// <summary>
        /// 清除内部Sql语句列表
        /// </summary>
        public void clearSqlString()
        {
            // Takes the write lock so the list is not cleared during an addSqlString or an execute
            // by index.
            mSqlListRWLock.EnterWriteLock();
            try
            {
                if (this.mySqlList == null)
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
        /// 以下方法用于完全清空DBAgent所有资源缓冲
        /// </summary>
        public void clearAll()
        {
            // Clears every builder collection and the batch, drops the dataSet reference without
            // disposing it, and resets paging and the table name. The connection, transaction,
            // join settings, whereAppend and select prefix are kept.
            this.clearElement();
            clearSqlString();
            this.myDataSet = null;
            this.mPageIndex = 0;
            this._RecordCount = 0;
            this.pageSize = 0;
            this.myObjectName = string.Empty;
        }

        /// <summary>
        /// 清空参数,查询语句,SqlString列表,附加查询,分组查询
        /// </summary>
        public void clearElement()
        {
            // Resets the statement-building state but keeps the table name, paging, the batch list
            // and whereAppend, so the agent can build the next statement against the same table.
            this.clearCondition();
            this.clearGroup();
            this.clearOrder();
            this.clearParameter();
            this.clearSelect();
            this.clearKeyField();
            this.affectedRecord = 0;
            this.myReturnIdentity = false;
            this.myIdentityResult = null;
            this.myReturnIdentity = false;
            this.affectedRecord = 0;
        }
        #endregion

        #region Parameter Visit

        /// <summary>
        /// 获取精确条件内部列表,使用该属性时应确该属性值与Condition集对象兼容.
        /// </summary>
        public List<ConditionParameter> conditions
        {
            // Returns the live list, not a copy; changes made through it affect the next WHERE
            // clause.
            get { return myConditionList; }
            set { myConditionList = value; }
        }
        /// <summary>
        /// 获取参数内部列表,使用该属性时应确该属性值与Condition集对象兼容.
        /// </summary>

        public Dictionary<string, ValueParameter> parameters
        {
            // Returns the live dictionary; entries added through it skip addParameter's checks and
            // filtering.
            get { return myParameterList; }
            set { myParameterList = value; }
        }
        /// <summary>
        /// 获取组参数内部列表,使用该属性时应确该属性值与Condition集对象兼容.
        /// </summary>

        public List<ParameterBase> groupList
        {
            // Returns the live list; names added through it skip addGroup's duplicate check.
            get { return myGroupList; }
            set { myGroupList = value; }
        }

        /// <summary>
        /// Returns the zero-based position at which the field was added to the select list, or
        /// throws DBProxyException when the field was never selected.
        /// </summary>
        public int getSelectIndex(string pName)
        {
            if (!this.mySelectDict.ContainsKey(pName))
            {
                throw new DBProxyException("Select field not exist");
            }

            return mySelectDict[pName].parameterIndex;
        }

        #endregion
    }
}
