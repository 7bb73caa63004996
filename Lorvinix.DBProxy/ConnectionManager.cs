/*
 * Owns or borrows one database connection and holds one transaction reference, in one of three
 * modes chosen by the constructor: built from a connection string (owned), wrapping an existing
 * connection, or wrapping an existing transaction. The open methods and closeConnection work as a
 * pair: _previousConnectionState records whether the connection was open before the open call, so
 * closeConnection closes only what that call opened. bindTransaction attaches the pending
 * transaction to a command. beginTransaction, commitTransaction and rollbackTransaction act only
 * in owned mode, and a borrowed connection or transaction is left to whoever supplied it.
 */
using System;
using System.Data;
using System.Data.SqlClient;
using System.Data.OleDb;
using Lorvinix.ShareModule;
using System.Data.Common ;

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// 统一管理连接
	/// </summary>
	public class ConnectionManager : IDisposable
	{
        protected DbConnection _Connection;//连接
        public DbTransaction _Transaction;//事务，用于合并多个Sql语句为一个事务，最后仅仅只需要提交一次

        /// <summary>
        /// 数据库类型，如果数据库连接和事务定义了数据库类型，
        /// 那这个数据库类型将覆盖连接的数据库类型，这是为了集合不同数据库的连接
        /// </summary>
        protected SupportDb _DbType = SupportDb.sqlServer; 
        /// <summary>
        /// ConnectionState，用于保存当前的状态
        /// </summary>
        protected ConnectionState _previousConnectionState; 
        /// <summary>
        /// 数据库类型，如果数据库连接和事务定义了数据库类型，
        /// 那这个数据库类型将覆盖连接的数据库类型,这是为了集合不同数据库的连接
        /// </summary>		
        public SupportDb mDbType { get { return this._DbType; } }
        ///<summary>
        ///连接字符串
        ///</summary>
        public string mConnectionString { get { return this._ConnectionString; } }
        /// <summary>
        /// 连接字符串
        /// </summary>		
        public string _ConnectionString { get; set; }
        /// <summary>
        /// 如果为true，Connection 定义在外部，不能够再次赋值时定义(赋值时定义指：_Connection = ""; 或 _Connection == null)，
        /// SqlExcute方法中不应该再定义和释放Connection(SqlExcute方法定义和释放意指：using(Connection lConn = new Connection()) {} 或 Connection lConn = new Connection(); … lConn.Close())
        /// </summary>		
        protected bool _isOutConnection { get; set; }
        /// <summary>
        /// 如果为true， Transaction 定义在外部，不能够再次赋值时定义(赋值时定义指：_Transaction = ""; 或 _Transaction == null)
        /// SqlExcute方法中不应该再定义和释放Transaction(SqlExcute方法定义和释放意指：using(Transaction lTran = new Transaction()) {} 或 Transaction lTran = new Transaction(); … lTran.Close())
        /// </summary>		
        protected bool _isOutTran { get; set; }
        /// <summary>
        /// ConnectionState，用于保存reader关闭时回关掉连接，这避免了在使用returnReader或returnEntity后还要人为关闭连接
        /// </summary>
        public bool mCloseConnectionByReader { get; set; } 
        /// <summary>
        /// 连接
        /// </summary>	
        public DbConnection mConnection { get { return this._Connection; } }
        /// <summary>
        /// 事务，用于合并多个Sql语句为一个事务，最后仅仅只需要提交一次
        /// </summary>
        public DbTransaction mTransaction { get { return this._Transaction; } }

        /// <summary>
        /// 事务包括:
        /// 构造函数:无连接指定,指定连接
        /// 连接功能:增加连接标志，打开事务时不创建事务，只维护已有事务，关闭事务也一样，且不实际保存事务 
        /// 事务功能:自动定义和按标志管理，
        ///      增加事务标志，缺省控制事务meta~和一个子Tran，用来响应应用的事务操作(beginTran,commitTran,rollbackTran方法)
        ///      在使用SQL时，按照_isOutTran标志决定是否使用传入事务，如果没有，则新建一个，执行完关闭事务并提交。
        ///      如果传入事务，应用也决定Tran是否关闭连接。        
        /// </summary>
        public ConnectionManager(SupportDb pDbType, string pConnectionString)
		{
            // Owned mode: nothing is opened yet, and the connection is created on the first open
            // or beginTransaction.
            this._DbType = pDbType;
            this._isOutConnection = false;
            this._isOutTran = false;
            this._ConnectionString = pConnectionString;            
        }
        ///<summary>
        ///构造函数
        ///</summary>
        public ConnectionManager(SupportDb pDbType, DbConnection pConnection)
        {
            this._DbType = pDbType;
            this._isOutConnection = true;
            this._isOutTran = false;
            this._Connection = pConnection; 
            // Records whether the borrowed connection was already open, so closeConnection can
            // leave it as it found it.
            this._previousConnectionState = this._Connection.State;
            this._ConnectionString = pConnection.ConnectionString;
        }
        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pTransaction"></param>
        public ConnectionManager(SupportDb pDbType, DbTransaction pTransaction)
        {
            this._DbType = pDbType;
            this._isOutConnection = true;
            this._isOutTran = true;
            this._Transaction = pTransaction;
            // The connection is taken from the transaction and both flags are set, so this manager
            // never opens, closes, commits or rolls back anything.
            this._Connection = pTransaction.Connection;
            this._ConnectionString = this._Connection.ConnectionString;
        }
        /// <summary>
        /// 是否在事务中
        /// </summary>
        public bool mIsInTransaction
        {
            get
            {
                if (this._Transaction == null)
                    return false;
                else
                    return true;
            }
        }
        /// <summary>
        /// 连接是否已经打开
        /// </summary>
        public bool mConnectionIsOpen
        {
            get
            {
                if (this.mConnection == null)
                    return false;
                else
                    return (this.mConnection.State == ConnectionState.Open);
            }
        }
        public SuccessFailResult openConnection()//直接打开连接不考虑事务
        {
            if (this._isOutTran || this._isOutConnection)//外界传入连接，不管连接是否打开均不变
            {
                // A borrowed connection is opened only if it is closed, and the previous state is
                // then set to Closed so the next closeConnection closes it. With a borrowed
                // transaction nothing happens. State is a flags value, hence the & test.
                if (!this._isOutTran)
                    if ((this._Connection.State & ConnectionState.Open) != ConnectionState.Open)
                    {
                        this._previousConnectionState = ConnectionState.Closed;
                        this._Connection.Open();
                    }
                return SuccessFailResult.mSuccessResult;
            }
            else
            {
                // The owned connection is created lazily. An empty connection string returns a
                // failure result instead of throwing.
                if (this._Connection == null)
                {
                    if (string.IsNullOrEmpty(this._ConnectionString))
                        return SuccessFailResult.createFailResult("DBProxy需要数据库连接");
                    createConnection();
                }
                // The state is recorded before opening: Closed means this call opened the
                // connection, so the matching closeConnection should close it.
                this._previousConnectionState = this._Connection.State;
                if (this._Connection.State == ConnectionState.Closed)
                    this._Connection.Open();
                return SuccessFailResult.mSuccessResult;
            }
        }
        /// <summary>
        /// 打开连接
        /// </summary>
        public SuccessFailResult openReaderConnection(ref CommandBehavior pCmdBehavior)//直接打开连接不考虑事务
        {
            if (this._isOutTran || this._isOutConnection)//外界传入连接，不管连接是否打开均不变
            {
                // Default keeps the connection open after the reader closes. CloseConnection is
                // chosen only when this call opened the borrowed connection.
                pCmdBehavior = CommandBehavior.Default;
                if (!this._isOutTran)
                    if ((this._Connection.State & ConnectionState.Open) != ConnectionState.Open)
                    {
                        this._previousConnectionState = ConnectionState.Closed;
                        this._Connection.Open();
                        pCmdBehavior = CommandBehavior.CloseConnection;
                    }
                return SuccessFailResult.mSuccessResult;
            }
            else
            {
                if (this._Connection == null)
                {
                    if (string.IsNullOrEmpty(this._ConnectionString))
                        return SuccessFailResult.createFailResult("DBProxy需要数据库连接");
                    createConnection();
                }
                this._previousConnectionState = this._Connection.State;
                if (this._Connection.State == ConnectionState.Closed)
                    this._Connection.Open();
                // In owned mode the reader closes the connection, even if it was already open,
                // unless a transaction is pending on it.
                pCmdBehavior = this._Transaction != null ? CommandBehavior.Default : CommandBehavior.CloseConnection;
                return SuccessFailResult.mSuccessResult;
            }
        }
        /// <summary>
        /// 释放连接
        /// </summary>
        public void closeConnection()
        {
            if (this._isOutTran || this._isOutConnection)//外界传入连接，不管连接是否打开均不变
            {
                // A borrowed connection is closed only when the open call found it closed and
                // mCloseConnectionByReader is false. Setting that property to true leaves the
                // closing to the reader.
                if (!this._isOutTran)
                    if ((this._previousConnectionState) == ConnectionState.Closed && (!this.mCloseConnectionByReader))
                        if (this._Connection.State == ConnectionState.Open)
                            this._Connection.Close();
            }
            else if (this._Transaction != null)
            {
                // A pending owned transaction keeps its connection open: the statements after
                // beginTransaction run in it until commitTransaction or rollbackTransaction ends it
                // (Dispose commits it).
                return;
            }
            else
            {
                if (this._Connection == null)
                    return;
                // In owned mode: open (finds Closed, opens), a nested open (finds Open), close
                // (previous Open, so it stays open), close (previous Closed, so it closes).
                if ((this._previousConnectionState) == ConnectionState.Closed && (!this.mCloseConnectionByReader))
                    if (this._Connection.State == ConnectionState.Open)
                        this._Connection.Close();
                // A call that left the connection open for an earlier open hands it back to that
                // open, so the closeConnection that goes with it closes the connection.
                this._previousConnectionState = ConnectionState.Closed;
                return;
            }
        }
        /// <summary>
        /// 创建连接
        /// </summary>
        protected SuccessFailResult createConnection()
        {
            if (!string.IsNullOrEmpty(this._ConnectionString))
            {
                // Only SQL Server and OLE DB connections are built here. Any other SupportDb value
                // returns a failure and leaves the connection null.
                switch (this._DbType)
                {
                    case SupportDb.sqlServer:
                        this._Connection = new SqlConnection(this._ConnectionString);
                        break;
                    case SupportDb.oleDb:
                        this._Connection = new OleDbConnection(this._ConnectionString);
                        break;
                    default:
                        return SuccessFailResult.createFailResult("不支持的数据库类型");
                }
                return SuccessFailResult.mSuccessResult;
            }
            else
                return SuccessFailResult.createFailResult("DBProxy.ConnectionManager需要数据库连接字符串生成数据库连接");
        }
        /// <summary>
        /// 开始事务
        /// </summary>
        public virtual void beginTransaction()
        {
            // Returns with no effect for a borrowed connection or transaction.
            if (this._isOutTran)
                return;
            if (this._isOutConnection)
                return;
            if (this._Connection == null)
            {
                this.createConnection();
            }
            this.openConnection();
            // While _Transaction is set, closeConnection keeps this owned connection open.
            this._Transaction = _Connection.BeginTransaction();

            this._isOutTran = false;
            this._isOutConnection = false;       
        }
        /// <summary>
        /// 提交事务
        /// </summary>
        public virtual void commitTransaction(bool pCloseConnection = false)
        {
            //执行关闭连接命令
            if (_Connection == null)
                return;
            if (_Transaction == null)//外界传入事务，不管未成功执行事务还是成功执行均不变
                return;
            if (_isOutConnection || _isOutTran)//外界传入事务，不管未成功执行事务还是成功执行均不变
                return;
            // Commits only an owned, pending transaction on an open connection. Otherwise it
            // returns quietly, and if the connection has closed, _Transaction stays set.
            if (_Connection.State == ConnectionState.Open)
            {

                if (_Transaction != null)
                {
                    _Transaction.Commit();
                    _Transaction.Dispose();
                    // _Transaction is cleared before closeConnection because closeConnection
                    // returns early while an owned transaction is pending.
                    _Transaction = null;

                }
                if (pCloseConnection)
                    closeConnection();
            }
        }
        /// <summary>
        /// 回退事务，注意仅仅部分数据库支持真正的回退，即如果要执行的sql语句没能成功执行，则事务所执行的语句都可以自动恢复到执行事务语句之前
        /// </summary>
        /// <param name="pCloseConnection">是否关闭联接</param>
        public virtual void rollbackTransaction(bool pCloseConnection = false)
        {

            //执行关闭连接命令
            if (_Connection == null) return;
            if (_Transaction == null) return;//外界传入事务，不管未成功执行事务还是成功执行均不变

            if (_isOutConnection || _isOutTran) return;//外界传入事务，不管未成功执行事务还是成功执行均不变
            if (_Connection.State == ConnectionState.Open)
            {

                if (_Transaction != null)
                {
                    _Transaction.Rollback();
                    _Transaction.Dispose();
                    // Cleared before the optional closeConnection for the same reason as in
                    // commitTransaction.
                    _Transaction = null;
                }
                if (pCloseConnection) closeConnection();
            }
        }
        /// <summary>
        /// 把Command和事务绑定在一起
        /// </summary>
        /// <param name="pCommand"></param>
        public virtual void bindTransaction(DbCommand pCommand)
        {
            // Without a pending transaction the command's Transaction is left unchanged. SqlClient
            // rejects a command run on a connection with a pending local transaction unless its
            // Transaction is set.
            if (this.mTransaction != null) pCommand.Transaction = this.mTransaction;//绑定事务
        }

        #region IDisposable Members
        private bool disposedValue = false;        // 侦测是否有多余的呼叫

        /// <summary>
        /// Dispose方法
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            // 自订: 释放之前已分配的物件资源
            // 可以在这里分派或释放任何物件
            if (!this.disposedValue)
            {
                
                if (disposing)
                {
                    // On Dispose a pending owned transaction is committed, not rolled back, and
                    // the connection is closed along with it.
                    if (this._Transaction != null && !this._isOutTran && !this._isOutConnection) this.commitTransaction(true);
                    // An owned connection is closed here even if it was opened more than once.
                    if (!this._isOutTran && !this._isOutConnection) this._previousConnectionState = ConnectionState.Closed;
                    this.closeConnection();
                }
                // Runs for both Dispose and the finalizer. On the finalizer path only the
                // references are dropped, with no commit or close.
                _Connection = null;
                _Transaction = null;
                this.disposedValue = true;
            }
        }

        // 将此程序码加入以正确实作可处置的模式。
        ~ConnectionManager()
        {
            // 除非已呼叫 Dispose，否则请勿变更此程序码。
            Dispose(false);
        }
        #endregion
        /// <summary>
        /// 加入此程式码的目的在于，当处置模式执行正确匹配时，正确实作 Dispose。
        /// </summary>
        public void Dispose()
        {
            this.Dispose(true);
        }
	}
}
