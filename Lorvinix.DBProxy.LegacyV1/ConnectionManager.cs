/*
 * Wraps one ADO.NET connection of a chosen provider (SQL Server client, OLE DB or MySQL) together
 * with a TransactionProxy, and tracks whether this instance owns the connection and transaction it
 * uses. A manager either builds its own connection from a connection string on first open, or
 * borrows a connection, a DbTransaction, another manager's connection and proxy, or a proxy. Flags
 * set by each constructor record what was borrowed. Callers open the connection, optionally begin
 * a transaction and bind it to commands, then commit or roll back and close. Closing consults
 * needCloseTransaction and needCloseConnection so borrowed or kept-alive resources stay open, and
 * Dispose runs the same close path once.
 */
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using System;
using System.Data;
using System.Data.Common;
using System.Data.OleDb;
using System.Data.SqlClient;
using System.Runtime.InteropServices;
using MySql.Data.MySqlClient;
namespace Lorvinix.DBProxy
{
    /// <summary>
    /// Implements IConnectionManager partly through explicit members that forward to the public
    /// methods, which return the concrete SuccessFailResult types.
    /// </summary>
    public class ConnectionManager : IDisposable, IConnectionManager
    {
        /// <summary>
        /// Selects which provider class createConnectionObjectByType instantiates.
        /// </summary>
        protected SupportDb _DbType = SupportDb.SQLServerDotNetSQLServer;
        public SupportDb mDbType => _DbType;
        public string mConnectionString => _ConnectionString;
        public string _ConnectionString { get; set; }
        /// <summary>
        /// Null until created or borrowed, and set back to null after this manager closes it, so
        /// the next openConnection builds a new one from _ConnectionString.
        /// </summary>
        protected DbConnection _Connection;
        /// <summary>
        /// True when the connection came from a caller or another manager; such a connection is
        /// closed here only if this manager opened it.
        /// </summary>
        protected bool _isOutConnection { get; set; }
        /// <summary>
        /// A new GUID per instance, passed to the proxy in needClose, commit and rollback calls;
        /// managers sharing one proxy each pass their own value.
        /// </summary>
        public Guid mTransactionGID = Guid.NewGuid();
        /// <summary>
        /// Set when this manager opened a borrowed connection that was not open, which makes
        /// needCloseConnection return Yes for it.
        /// </summary>
        protected bool _needCloseOutConnection { get; set; }
        /// <summary>
        /// When true, needCloseConnection returns No, so close leaves the connection open; the
        /// DbTransaction and TransactionProxy constructors set it.
        /// </summary>
        public bool mKeepConnectionAlive { get; set; }
        /// <summary>
        /// True when the transaction was passed in as a DbTransaction; beginTransaction,
        /// commitTransaction, rollbackTransaction and the transaction close then do nothing here.
        /// </summary>
        protected bool _isOutTran { get; set; }
        /// <summary>
        /// When true, needCloseConnection returns No, leaving the close to a reader run with
        /// CommandBehavior.CloseConnection.
        /// </summary>
        public bool mCloseConnectionByReader { get; set; }
        public DbConnection mConnection => _Connection;
        protected TransactionProxy _TransactionProxy;
        public TransactionProxy mTransactionProxy
        {
            get => _TransactionProxy;
            set => _TransactionProxy = value;
        }
        /// <summary>
        /// True when the proxy came from another manager or was passed in; commitMyTransactionProxy
        /// and rollbackMyTransactionProxy then do nothing.
        /// </summary>
        protected bool _OutTransaction;
        public bool mDefaultCommitTransaction { get; set; }
        /// <summary>
        /// State of the connection before this manager opened it; the open paths record Closed
        /// because they only open a connection that was not open.
        /// </summary>
        protected ConnectionState _previousConnectionState;
        /// <summary>
        /// No connection object is made here; the first openConnection creates one from the string.
        /// </summary>
        public ConnectionManager(SupportDb pDbType, string pConnectionString)
        {
            _DbType = pDbType;
            _isOutConnection = false;
            _isOutTran = false;
            _ConnectionString = pConnectionString;
            mTransactionProxy = new TransactionProxy(this, null);
        }

        /// <summary>
        /// Borrows an existing connection, open or closed; if it is closed and this manager opens
        /// it, this manager also closes it.
        /// </summary>
        public ConnectionManager(SupportDb pDbType, DbConnection pConnection)
        {
            _DbType = pDbType;
            _isOutConnection = true;
            _Connection = pConnection;
            _isOutTran = false;
            _previousConnectionState = _Connection.State;
            _ConnectionString = pConnection.ConnectionString;
            mTransactionProxy = new TransactionProxy(this, null);
        }

        /// <summary>
        /// Takes the transaction's connection and wraps the transaction in a new proxy; keep-alive
        /// and _isOutTran make close leave both open, and the guarded begin, commit and rollback do
        /// nothing.
        /// </summary>
        public ConnectionManager(SupportDb pDbType, DbTransaction pTransaction)
        {
            _DbType = pDbType;
            _isOutConnection = true;
            _isOutTran = true;
            mKeepConnectionAlive = true;
            _Connection = pTransaction.Connection;
            _ConnectionString = _Connection.ConnectionString;
            mTransactionProxy = new TransactionProxy(this, pTransaction);
        }
        /// <summary>
        /// Shares the other manager's connection and proxy, so a transaction begun there applies
        /// here; that manager's connection must already exist because its ConnectionString is read.
        /// Keep-alive is not set, so this manager closes the shared connection only if it opened
        /// it.
        /// </summary>
        public ConnectionManager(ConnectionManager pConnectionManager)
        {
            _DbType = pConnectionManager.mDbType;
            _isOutConnection = true;
            _Connection = pConnectionManager.mConnection;
            _ConnectionString = _Connection.ConnectionString;
            mTransactionProxy = pConnectionManager.mTransactionProxy;
            _OutTransaction = true;
        }
        /// <summary>
        /// Joins the connection and transaction of the proxy's manager; keep-alive means close
        /// never closes the connection from here.
        /// </summary>
        public ConnectionManager(TransactionProxy pTransactionProxy)
        {
            _DbType = pTransactionProxy.mConnectionManager.mDbType;
            _isOutConnection = true;
            mKeepConnectionAlive = true;
            _Connection = pTransactionProxy.mConnectionManager.mConnection;
            _ConnectionString = _Connection.ConnectionString;
            mTransactionProxy = pTransactionProxy;
            _OutTransaction = true;
        }
        /// <summary>
        /// Compares the transaction held by this manager's proxy with the one held by pTransaction,
        /// using the proxy's own comparison.
        /// </summary>
        public bool equalsTransactionProxy(TransactionProxy pTransaction)
        {
            return mTransactionProxy.equalsTransactionProxy(pTransaction.mTransaction);
        }
        public bool mHaveActiveTransaction
        {
            get
            {
                // openReaderConnection reads this to refuse CommandBehavior.CloseConnection while
                // a transaction runs.
                if (mTransactionProxy.mHaveActiveTransaction)
                    return true;
                return false;
            }
        }

        #region IPROXY_NAMEのメンバ
        /// <summary>
        /// Two missing transactions count as equal; otherwise the proxy's transaction must be
        /// non-null and Equals the argument.
        /// </summary>
        public bool equalsTransaction(DbTransaction pTransaction)
        {
            if (mTransactionProxy.mTransaction == null && pTransaction == null)
                return true;
            return mTransactionProxy.mTransaction != null && mTransactionProxy.mTransaction.Equals(pTransaction);
        }

        public bool mConnectionIsOpen
        {
            get
            {
                // False when no connection object exists yet, as before the first open or after
                // close drops it.
                if (mConnection == null)
                    return false;

                return mConnection.State == ConnectionState.Open;
            }
        }
        #endregion

        /// <summary>
        /// Explicit interface member exposing the provider enum as its integer value.
        /// </summary>
        int IConnectionManager.mDbType => (int)_DbType;

        /// <summary>
        /// Fails without throwing when no connection string is set; otherwise builds the provider
        /// connection, records its initial state and opens it, turning any exception, including a
        /// failed createConnectionObjectByType result raised by throwIfFalse, into a failed result.
        /// </summary>
        protected SuccessFailResult createNewAndOpenConnection()
        {
            if (String.IsNullOrEmpty(_ConnectionString))
                return SuccessFailResult.createFailResult("DBProxy connection required");
            try
            {
                createConnectionObjectByType().throwIfFalse();
                _previousConnectionState = _Connection.State;
                _Connection.Open();
                return SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createExceptionFail(ex);
            }
        }
        /// <summary>
        /// An already open connection returns success without setting _needCloseOutConnection, so a
        /// borrowed open connection stays the caller's to close; a null connection is created and
        /// opened.
        /// </summary>
        public SuccessFailResult openConnection()
        {
            try
            {
                if (_Connection != null)
                {
                    if (_Connection.State == ConnectionState.Open)
                        return SuccessFailResult.mSuccess;
                    _previousConnectionState = ConnectionState.Closed;
                    _Connection.Open();
                    if (_isOutConnection)
                    {
                        _needCloseOutConnection = true;
                    }
                    return SuccessFailResult.mSuccess;
                }
                return createNewAndOpenConnection();
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createExceptionFail("{DB78064C-B544-4305-84BF-A98BB34183E5}", "openConnection", ex);
            }

        }
        /// <summary>
        /// Opens the connection like openConnection and also tells the caller which CommandBehavior
        /// to pass when executing the reader.
        /// </summary>
        public SuccessFailResult openReaderConnection(ref CommandBehavior pCmdBehavior)
        {
            // The reader may close the connection (CloseConnection) only when this manager created
            // it, owns no outside transaction, is not kept alive and has no transaction running
            // on it. In every other case the reader must leave the connection open and
            // mCloseConnectionByReader is cleared.
            if (!(!_isOutConnection && !_isOutTran) || mKeepConnectionAlive || mHaveActiveTransaction)
            {
                pCmdBehavior = CommandBehavior.Default;
                mCloseConnectionByReader = false;
            }
            else
                pCmdBehavior = CommandBehavior.CloseConnection;
            // Example: a manager built from a string, not kept alive and with no transaction gets
            // CloseConnection, so closing the reader also closes this connection.
            if (_Connection != null)
            {
                try
                {
                    if (_Connection.State == ConnectionState.Open)
                        return SuccessFailResult.mSuccess;
                    _previousConnectionState = ConnectionState.Closed;
                    // This manager opens a borrowed connection here, so it becomes responsible for
                    // closing it.
                    if (_isOutConnection)
                    {
                        _needCloseOutConnection = true;
                    }
                    _Connection.Open();
                    return SuccessFailResult.mSuccess;
                }
                catch (Exception ex)
                {
                    return SuccessFailResult.createExceptionFail(ex);
                }
            }
            return createNewAndOpenConnection();
        }
        public SuccessFailResult close()
        {
            return closeInternal(false);
        }
        /// <summary>
        /// Closes the transaction when needed, then closes the connection and drops it; any
        /// exception is returned as a failed result.
        /// </summary>
        SuccessFailResult closeInternal(bool pDispose)
        {
            try
            {
                // The transaction is closed before the connection because needCloseTransaction
                // requires an open connection. Closing the connection first would skip the
                // transaction. Whether the connection is closed is decided before the transaction
                // is closed.
                YesNoResult closeConnection = needCloseConnection();
                closeTransactionInternal().throwIfFalse();
                // Unknown is treated like No, so the connection stays open when the decision
                // cannot be made.
                if (!closeConnection.isNoOrUnknown() && _Connection != null)
                {
                    if (_Connection.State == ConnectionState.Open)
                        _Connection.Close();
                    // Nulling the field makes the next openConnection create a fresh connection
                    // from _ConnectionString.
                    _Connection = null;
                }
                return  SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createResultByException(ex);
            }
        }
        /// <summary>
        /// Returns No when there is no connection, no proxy, an outside transaction or a connection
        /// that is not open; only otherwise is the proxy asked, with this manager's GUID.
        /// </summary>
        protected YesNoResult needCloseTransaction()
        {
            if (_Connection == null)
                return YesNoResult.mNo;
            if (mTransactionProxy == null)
                return YesNoResult.mNo;
            if (_isOutTran)
                return YesNoResult.mNo;
            if (_Connection.State != System.Data.ConnectionState.Open)
                return YesNoResult.mNo;
            return mTransactionProxy.needClose(mTransactionGID);
        }
        /// <summary>
        /// The first matching check decides. Example: a manager built from a DbTransaction has
        /// _isOutTran set, so needCloseTransaction is No and the connection is never closed; a
        /// borrowed connection that was already open has _needCloseOutConnection false and also
        /// gets No. The first check uses isNo, so Unknown falls through to the later checks.
        /// </summary>
        protected YesNoResult needCloseConnection()
        {
            if (needCloseTransaction().isNo())
                return YesNoResult.mNo;
            if (_Connection == null)
                return YesNoResult.mNo;
            if (mKeepConnectionAlive)
                return YesNoResult.mNo;
            if (mCloseConnectionByReader)
                return YesNoResult.mNo;
            if (_isOutConnection)
            {
                if (_needCloseOutConnection)
                    return YesNoResult.mYes;
                else
                    return YesNoResult.mNo;
            }
            return YesNoResult.mYes;
        }
        internal SuccessFailResult closeTransactionInternal()
        {
            // No or Unknown returns mDoNothing without touching the proxy.
            if (needCloseTransaction().isNoOrUnknown())
                return SuccessFailResult.mDoNothing;
            try
            {
                mTransactionProxy.closeTransactionInternal().throwIfFalse();
                // After this, the manager holds a new proxy with no transaction until
                // beginTransaction starts one.
                mTransactionProxy = new TransactionProxy(this, null);
                return SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createResultByException(ex);
            }
        }
        /// <summary>
        /// Same connection rule as closeInternal without closing the transaction first; because
        /// needCloseConnection needs an open connection, a connection that is already closed stays
        /// referenced.
        /// </summary>
        internal SuccessFailResult closeConnectionInternal()
        {
            if (needCloseConnection().isNoOrUnknown())
                return SuccessFailResult.mDoNothing;
            try
            {
                if (_Connection.State == ConnectionState.Open)
                    _Connection.Close();
                _Connection = null;
                return SuccessFailResult.mSuccess;
            }
            catch (Exception ex)
            {
                return SuccessFailResult.createResultByException(ex);
            }
        }

        /// <summary>
        /// Maps the provider enum to its ADO.NET connection class without opening it; an empty
        /// string or an unlisted enum value gives a failed result and leaves _Connection unchanged.
        /// </summary>
        protected SuccessFailResult createConnectionObjectByType()
        {
            if (!String.IsNullOrEmpty(_ConnectionString))
            {
                switch (_DbType)
                {
                    case SupportDb.SQLServerDotNetSQLServer:
                        _Connection = new SqlConnection(_ConnectionString);
                        break;
                    case SupportDb.SQLServerSystemDataOleDB:
                        _Connection = new OleDbConnection(_ConnectionString);
                        break;
                    case SupportDb.MySQLConnectorDotNet:
                        _Connection = new MySqlConnection(_ConnectionString);
                        break;
                    default:
                        return SuccessFailResult.createFailResult("Unsupported database type");
                }
                return SuccessFailResult.mSuccessResult;
            }
            return SuccessFailResult.createFailResult("DBProxy.ConnectionManager:database connection string is required");
        }
        /// <summary>
        /// A failing openConnection is raised by throwIfFalse and returned as a failed result; a
        /// borrowed DbTransaction or a connection that is not open gives mDoNothing, and only
        /// otherwise does the proxy begin a transaction with auto-commit off.
        /// </summary>
        public virtual SuccessFailResult beginTransaction()
        {
            try
            {
                openConnection().throwIfFalse();
                // The proxy may be null here, so a new one is created before a transaction can
                // begin on the same manager.
                if (mTransactionProxy == null)
                {
                    mTransactionProxy = new TransactionProxy(this, null);
                }
                if (_isOutTran)
                    return SuccessFailResult.mDoNothing;
                if (_Connection.State != ConnectionState.Open)
                    return SuccessFailResult.mDoNothing;
                return mTransactionProxy.beginTransaction(false);

            }
            catch (Exception ex)
            {
                return SuccessFailResult.createResultByException(ex);
            }
        }

        /// <summary>
        /// The guards match needCloseTransaction: no connection, no proxy, an outside transaction
        /// or a closed connection return mDoNothing before the proxy commits with this manager's
        /// GUID.
        /// </summary>
        public virtual SuccessFailResult commitTransaction(bool pCloseConnection = false)
        {
            if (_Connection == null)
                return SuccessFailResult.mDoNothing;

            if (mTransactionProxy == null)
                return SuccessFailResult.mDoNothing;

            if (_isOutTran)
                return SuccessFailResult.mDoNothing;

            if (_Connection.State != ConnectionState.Open)
                return SuccessFailResult.mDoNothing;

            return mTransactionProxy.commitTransaction(mTransactionGID, pCloseConnection);
        }

        /// <summary>
        /// Same guards as commitTransaction, after which the proxy rolls back.
        /// </summary>
        public virtual SuccessFailResult rollbackTransaction(bool pCloseConnection = false)
        {
            if (_Connection == null)
                return SuccessFailResult.mDoNothing;

            if (mTransactionProxy == null)
                return SuccessFailResult.mDoNothing;

            if (_isOutTran)
                return SuccessFailResult.mDoNothing;

            if (_Connection.State != ConnectionState.Open)
                return SuccessFailResult.mDoNothing;

            return mTransactionProxy.rollbackTransaction(mTransactionGID, pCloseConnection);
        }
        /// <summary>
        /// Leaves the command's transaction unchanged when no transaction is running.
        /// </summary>
        public virtual void bindTransactionIfExist(DbCommand pCommand)
        {
            if (mTransactionProxy != null && mTransactionProxy.mTransaction != null)
                pCommand.Transaction = mTransactionProxy.mTransaction;
        }

        /// <summary>
        /// Also stores the auto-commit choice on the proxy, but only when a transaction exists.
        /// </summary>
        public virtual void bindTransaction(DbCommand pCommand, bool pAutoCommitTransaction)
        {
            if (mTransactionProxy != null && mTransactionProxy.mTransaction != null)
            {
                pCommand.Transaction = mTransactionProxy.mTransaction;
                mTransactionProxy.mDefaultCommitTransaction = pAutoCommitTransaction;
            }
        }
        #region TransactionProxy
        ISuccessFailResult IConnectionManager.beginTransaction() =>
            this.beginTransaction();

        ISuccessFailResult<ITransactionProxy> IConnectionManager.beginTransactionProxy(bool pAutoCommit) =>
            this.beginTransactionProxy(pAutoCommit).toISuccessFailResultT<ITransactionProxy>();
        /// <summary>
        /// Begins on the current proxy and returns that same proxy in the result, so the caller can
        /// commit or roll back through it; unlike beginTransaction it neither opens the connection
        /// nor checks _isOutTran first.
        /// </summary>
        public virtual SuccessFailResult<TransactionProxy> beginTransactionProxy(bool pAutoCommit = false)
        {
            return mTransactionProxy.beginTransaction(pAutoCommit)
                .toSuccessFailResultT<TransactionProxy>(mTransactionProxy);
        }

        ISuccessFailResult IConnectionManager.close() =>
            this.close();

        ISuccessFailResult IConnectionManager.commitMyTransactionProxy(bool pCloseConnection) =>
            this.commitMyTransactionProxy(pCloseConnection);

        ISuccessFailResult IConnectionManager.commitTransaction(bool pCloseConnection) =>
            this.commitTransaction(pCloseConnection);

        ISuccessFailResult IConnectionManager.commitTransactionProxy(bool pCloseConnection) =>
            this.commitTransactionProxy(pCloseConnection);

        ISuccessFailResult IConnectionManager.commitTransactionProxyAutoCommit(bool pCloseConnection) =>
            this.commitTransactionProxyAutoCommit(pCloseConnection);

        // TransactionProxy type
        bool IConnectionManager.equalsTransactionProxy(ITransactionProxy pTransaction) =>
            this.equalsTransactionProxy((TransactionProxy)pTransaction);

        ISuccessFailResult IConnectionManager.openConnection() =>
            this.openConnection();

        #region - openReaderConnection -
        ISuccessFailResult IConnectionManager.openReaderConnection(ref CommandBehavior pCmdBehavior) =>
            this.openReaderConnection(ref pCmdBehavior);
        #endregion

        ISuccessFailResult IConnectionManager.rollbackMyTransactionProxy(bool pCloseConnection) =>
            this.rollbackMyTransactionProxy(pCloseConnection);

        ISuccessFailResult IConnectionManager.rollbackTransaction(bool pCloseConnection) =>
            this.rollbackTransaction(pCloseConnection);

        ISuccessFailResult IConnectionManager.rollbackTransactionProxy(bool pCloseConnection) =>
            this.rollbackTransactionProxy(pCloseConnection);

        ISuccessFailResult IConnectionManager.rollbackTransactionProxyAutoCommit(bool pCloseConnection) =>
            this.rollbackTransactionProxyAutoCommit(pCloseConnection);

        // Using TransactionProxy
        public virtual SuccessFailResult commitTransactionProxy(bool pCloseConnection = true)
        {
            // Has none of commitTransaction's guards, and pCloseConnection defaults to true here
            // but to false in commitTransaction.
            return mTransactionProxy.commitTransaction(mTransactionGID, pCloseConnection);
        }
        public virtual SuccessFailResult commitMyTransactionProxy(bool pCloseConnection = false)
        {
            // Skips when the proxy came from another manager or was passed in, so only the manager
            // that owns the transaction commits it.
            if (_OutTransaction)
                return SuccessFailResult.mDoNothing;
            return mTransactionProxy.commitTransaction(mTransactionGID, pCloseConnection);
        }
        public virtual SuccessFailResult commitTransactionProxyAutoCommit(bool pCloseConnection = false)
        {
            // Delegates to the proxy's auto-commit variant; what differs is decided in
            // TransactionProxy.
            return mTransactionProxy.commitTransactionAutoCommit(mTransactionGID, pCloseConnection);
        }

        /// <summary>
        /// Has none of rollbackTransaction's guards, and pCloseConnection defaults to true here.
        /// </summary>
        public virtual SuccessFailResult rollbackTransactionProxy(bool pCloseConnection = true)
        {
            return mTransactionProxy.rollbackTransaction(mTransactionGID, pCloseConnection);
        }
        public virtual SuccessFailResult rollbackMyTransactionProxy(bool pCloseConnection = false)
        {
            // Skips for a proxy taken from elsewhere, so only the owning manager rolls the
            // transaction back.
            if (_OutTransaction)
                return SuccessFailResult.mDoNothing;
            return mTransactionProxy.rollbackTransaction(mTransactionGID, pCloseConnection);
        }
        public virtual SuccessFailResult rollbackTransactionProxyAutoCommit(bool pCloseConnection = false)
        {
            return mTransactionProxy.rollbackTransactionAutoCommit(mTransactionGID, pCloseConnection);
        }

        public virtual void bindTransactionProxyIfExist(DbCommand pCommand)
        {
            // Unlike bindTransactionIfExist, the proxy is not null-checked, so calling this after
            // Dispose nulls it throws NullReferenceException.
            mTransactionProxy.bindTransactionIfExist(pCommand);
        }
        #endregion
        #region IDisposable Support
        /// <summary>
        /// Makes the cleanup run once; later Dispose calls and the finalizer then do nothing.
        /// </summary>
        private bool disposedValue = false;

        /// <summary>
        /// Both the explicit Dispose and the finalizer run closeInternal, so borrowed or kept-alive
        /// connections follow the same rules as close; afterwards both fields are null whether or
        /// not anything was closed.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            {
                closeInternal(true);

                mTransactionProxy = null;
                _Connection = null;

                disposedValue = true;
            }
        }


        /// <summary>
        /// Runs only when Dispose was not called, since Dispose suppresses finalization.
        /// </summary>
        ~ConnectionManager()
        {
            // このコードを変更しないでください。クリーンアップ コードを上の Dispose(bool disposing) に記述します。

            Dispose(false);
        }

        // このコードは、破棄可能なパターンを正しく実装できるように追加されたものです。
        public void Dispose()
        {
            // このコードを変更しないでください。クリーンアップ コードを上の Dispose(bool disposing) に記述します。
            Dispose(true);
            // The finalizer is skipped because the cleanup has already run.
            GC.SuppressFinalize(this);
        }
        #endregion

    }
}
