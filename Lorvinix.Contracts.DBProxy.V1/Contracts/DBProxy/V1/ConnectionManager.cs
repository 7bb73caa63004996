/*
 * Declares two disposable contracts for holding a database connection and its transaction.
 * IConnectionManager exposes the connection, its connection strings and state flags, and opens and
 * closes the connection. It also begins, commits and rolls back either a plain transaction or an
 * ITransactionProxy, and binds an existing one onto a DbCommand. ITransactionProxy points back to
 * a manager. The pCloseConnection defaults differ by method, so a call through this interface that
 * omits the argument passes true only to commitTransactionProxy and rollbackTransactionProxy.
 */
using System;
using System.Data.Common;
using System.Data;
using Lorvinix.Contracts.Share;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// Disposable handle that exposes an IConnectionManager along with its own
    /// mDefaultCommitTransaction and mHaveActiveTransaction flags. Its equalsTransactionProxy
    /// compares it against a raw DbTransaction.
    /// </summary>
    public interface ITransactionProxy:IDisposable
    {
        IConnectionManager mConnectionManager { get; }

        bool mDefaultCommitTransaction { get; set; }

        bool mHaveActiveTransaction { get; }

        bool equalsTransactionProxy(DbTransaction pTransaction);
    }

    /// <summary>
    /// 定义DBMeta可以顺利使用的DB方法
    /// </summary>
    public interface IConnectionManager:IDisposable
    {
        /// <summary>
        /// 数据库连接字符串
        /// </summary>
        string _ConnectionString { get; set; }


        bool mCloseConnectionByReader { get; set; }

        /// <summary>
        /// 数据库连接
        /// </summary>
        DbConnection mConnection { get; }

        /// <summary>
        /// 连接开启状态
        /// </summary>
        bool mConnectionIsOpen { get; }

        /// <summary>
        /// 数据库连接字符串
        /// </summary>
        string mConnectionString { get; }

        int mDbType { get; }

        bool mDefaultCommitTransaction { get; set; }

        bool mHaveActiveTransaction { get; }

        bool mKeepConnectionAlive { get; set; }

        ISuccessFailResult beginTransaction();

        /// <summary>
        /// 我们认为Proxy是独占一个外部的Transaction去使用，不共享已经绑定的Transaction，所以pAutoCommit=false。默认情况业务操作都是顺序执行的，不会引发并发操作问题。
        /// 或者该proxy的并发由应用层控制，一个proxy只能绑定到一个然后完成所有业务或者使用完成手动释放
        /// </summary>
        /// <param name="pAutoCommit"></param>
        /// <returns></returns>
        ISuccessFailResult<ITransactionProxy> beginTransactionProxy(bool pAutoCommit = false);

        void bindTransaction(DbCommand pCommand, bool pAutoCommitTransaction);

        void bindTransactionIfExist(DbCommand pCommand);

        void bindTransactionProxyIfExist(DbCommand pCommand);

        /// <summary>
        /// 手动关闭保持存活的数据库连接
        /// </summary>
        ISuccessFailResult close();

        ISuccessFailResult commitMyTransactionProxy(bool pCloseConnection = false);

        ISuccessFailResult commitTransaction(bool pCloseConnection = false);

        /// <summary>
        /// 默认过期数据库事务后任然保持数据库连接保持存活，在客户端请求是短链接的情况下进行关闭操作
        /// </summary>
        /// <returns></returns>
        ISuccessFailResult commitTransactionProxy(bool pCloseConnection = true);
 

        ISuccessFailResult commitTransactionProxyAutoCommit(bool pCloseConnection = false);

        /// <summary>
        /// The two equality checks take different types. equalsTransaction takes a raw
        /// DbTransaction and equalsTransactionProxy takes an ITransactionProxy, while
        /// ITransactionProxy.equalsTransactionProxy itself takes a DbTransaction.
        /// </summary>
        bool equalsTransaction(DbTransaction pTransaction);

        bool equalsTransactionProxy(ITransactionProxy pTransaction);

        ISuccessFailResult openConnection();

        /// <summary>
        /// pCmdBehavior is passed by ref, so callers must pass a variable, and the implementation
        /// can rewrite the CommandBehavior that the caller later uses for its reader.
        /// </summary>
        ISuccessFailResult openReaderConnection(ref CommandBehavior pCmdBehavior);

        ISuccessFailResult rollbackMyTransactionProxy(bool pCloseConnection = false);

        ISuccessFailResult rollbackTransaction(bool pCloseConnection = false);

        ISuccessFailResult rollbackTransactionProxy(bool pCloseConnection = true);

        ISuccessFailResult rollbackTransactionProxyAutoCommit(bool pCloseConnection = false);
    }
}
