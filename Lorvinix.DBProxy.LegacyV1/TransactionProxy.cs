/*
 * Wraps one DbTransaction opened on a ConnectionManager's connection and tags it with the owner
 * Guid that the manager holds when the proxy is built. beginTransaction opens the connection and
 * starts the transaction. commitTransaction and rollbackTransaction finish it only when the caller
 * passes the matching owner Guid. Their AutoCommit variants act only if the transaction was begun
 * with auto-commit. bindTransaction attaches the current transaction to commands. On disposal, a
 * transaction that is still open is committed or rolled back according to
 * mDefaultCommitTransaction, and then the references are dropped.
 */
using Lorvinix.ShareModule;

using System;
using System.Data;
using System.Data.Common;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 交易代理
    /// </summary>
    public class TransactionProxy : IDisposable, Lorvinix.Contracts.DBProxy.V1.ITransactionProxy
    {
        /// <summary>
        /// Owner id copied from the manager's mTransactionGID. Commit, rollback, needClose and
        /// Dispose(Guid) compare the caller's Guid with it and do nothing on a mismatch.
        /// </summary>
        public Guid mOwnerGID;
        protected ConnectionManager _ConnectionManager;
        /// <summary>
        /// To detect redundant calls
        /// </summary>
        private bool disposedValue;

        /// <summary>
        /// 是否要自動提交交易
        /// </summary>
        private bool mAutoCommit = false;

        /// <summary>
        /// 當前交易
        /// </summary>
        internal DbTransaction _Transaction = null;

        /// <summary>
        /// 構造函數
        /// </summary>
        /// <param name="pConnManager"></param>
        /// <param name="pTrans"></param>
        public TransactionProxy(ConnectionManager pConnManager, DbTransaction pTrans)
        {
            _ConnectionManager = pConnManager;
            // The owner id is captured once here, so a later change to the manager's
            // mTransactionGID does not change which Guid this proxy accepts.
            mOwnerGID = pConnManager.mTransactionGID;
            _Transaction = pTrans;
        }

        /// <summary>
        /// 連接管理器
        /// </summary>
        public ConnectionManager mConnectionManager
        {
            get
            {
                return _ConnectionManager;
            }
        }

        /// <summary>
        /// 默認是否提交交易
        /// </summary>
        public bool mDefaultCommitTransaction { get; set; }

        /// <summary>
        /// 確認是否有交易物件存在
        /// </summary>
        public bool mHaveActiveTransaction
        {
            get
            {
                if (_Transaction == null)
                {
                    return false;
                }
                else
                {
                    return true;
                }
            }
        }

        /// <summary>
        /// 確認是否是同一個交易
        /// </summary>
        /// <param name="pTransaction"></param>
        /// <returns></returns>
        public Boolean equalsTransactionProxy(DbTransaction pTransaction)
        {
            // Null on both sides counts as the same transaction, and null on exactly one side
            // never matches.
            if (_Transaction == null
                && pTransaction == null)
            {
                return true;
            }
            else if (_Transaction == null
                && pTransaction != null)
            {
                return false;
            }
            else if (_Transaction != null
                && pTransaction == null)
            {
                return false;
            }
            else
            {
                return _Transaction.Equals(pTransaction);
            }
        }

        /// <summary>
        /// 交易
        /// </summary>
        internal DbTransaction mTransaction
        {
            get
            {
                return _Transaction;
            }
        }

        Lorvinix.Contracts.DBProxy.V1.IConnectionManager Lorvinix.Contracts.DBProxy.V1.ITransactionProxy.mConnectionManager => _ConnectionManager;

        /// <summary>
        /// Returns mYes only when the proxy is not disposed, holds a transaction, and pOwnerGID
        /// equals mOwnerGID; every other case gives mNo.
        /// </summary>
        internal YesNoResult needClose(Guid pOwnerGID)
        {
            if (disposedValue)
            {
                return YesNoResult.mNo;
            }

            if (_Transaction == null)
            {
                return YesNoResult.mNo;
            }

            if (pOwnerGID != mOwnerGID)
            {
                return YesNoResult.mNo;
            }

            return YesNoResult.mYes;
        }

        /// <summary>
        /// 關閉交易
        /// </summary>
        /// <returns></returns>
        internal SuccessFailResult closeTransactionInternal() 
        {
            // Passing its own mOwnerGID makes the owner check always pass here, so only the
            // disposed and no-transaction cases skip the close.
            if (needClose(mOwnerGID).isNoOrUnknown())
            {
                return SuccessFailResult.mDoNothing;
            }

            // A transaction left open is committed when this flag is true and rolled back when it
            // is false, which is the default. The flag becomes true through beginTransaction with
            // auto-commit or through bindTransaction(..., true).
            if (mDefaultCommitTransaction)
            {
                try
                {
                    _Transaction.Commit();
                }
                catch (Exception x)
                {
                    // A failed commit or rollback returns before Dispose, so _Transaction stays
                    // set and needClose keeps answering mYes.
                    return SuccessFailResult.createFail("Commit transcation exception", x);
                }
            }
            else
            {
                try
                {
                    _Transaction.Rollback();
                }
                catch (Exception x)
                {
                    return SuccessFailResult.createFail("Rollback transcation exception", x);
                }
            }


            // Clearing the field after a successful finish makes later commit, rollback and
            // needClose calls act as no-ops.
            _Transaction.Dispose();
            _Transaction = null;
            return SuccessFailResult.mSuccess;
        }

        /// <summary>
        /// 開始交易
        /// </summary>
        /// <returns></returns>
        internal virtual SuccessFailResult beginTransaction(IsolationLevel pIsolationLevel, Boolean pAutoCommit = false)
        {
            // A second begin while a transaction is active returns mDoNothing and leaves the
            // existing isolation level and auto-commit flag unchanged.
            if (_Transaction != null)
            {
                return SuccessFailResult.mDoNothing;
            }

            try
            {
                // throwIfFalse turns a failed open into an exception, so the catch below reports
                // it through createResultByException.
                _ConnectionManager.openConnection().throwIfFalse();

                _Transaction = _ConnectionManager.mConnection.BeginTransaction(pIsolationLevel);
                // When pAutoCommit is false, mDefaultCommitTransaction is not reset, so a true
                // value left from earlier still makes closeTransactionInternal commit.
                mAutoCommit = pAutoCommit;
                if (mAutoCommit == true)
                {
                    mDefaultCommitTransaction = true;
                }

                return SuccessFailResult.mSuccess;
            }
            catch (Exception x)
            {
                return SuccessFailResult.createResultByException("Transaction begin failed", x);
            }
        }

        /// <summary>
        /// 開始交易
        /// </summary>
        /// <returns></returns>
        internal virtual SuccessFailResult beginTransaction(Boolean pAutoCommit = false)
        {
            // The overload without an isolation level starts the transaction at ReadUncommitted.
            return beginTransaction(IsolationLevel.ReadUncommitted, pAutoCommit);
        }

        /// <summary>
        /// 提交交易
        /// </summary>
        /// <param name="pTransGID"></param>
        /// <param name="pCloseConnection"></param>
        /// <returns></returns>
        internal virtual SuccessFailResult commitTransaction(Guid pTransGID, Boolean pCloseConnection = false)
        {
            if (_Transaction == null)
            {
                return SuccessFailResult.mDoNothing;
            }
            // A mismatched Guid returns mDoNothing just as a missing transaction does, and the
            // transaction stays open.
            if (mOwnerGID != pTransGID)
            {
                return SuccessFailResult.mDoNothing;
            }

            try
            {
                // Commit, Dispose and clearing share one try block; if Commit throws, the field is
                // not cleared and the connection is not closed.
                _Transaction.Commit();
                _Transaction.Dispose();
                _Transaction = null;
            }
            catch (Exception x)
            {
                return SuccessFailResult.createFail("Transaction commit failed", x);
            }
            // The connection is closed only after a successful commit, and only when the caller
            // asks for it.
            if (pCloseConnection)
            {
                _ConnectionManager.closeConnectionInternal();
            }

            return SuccessFailResult.mSuccess;
        }

        /// <summary>
        /// 自動曾提交交易
        /// </summary>
        /// <param name="pTransGID"></param>
        /// <param name="pCloseConnection"></param>
        /// <returns></returns>
        internal virtual SuccessFailResult commitTransactionAutoCommit(Guid pTransGID, Boolean pCloseConnection = false)
        {
            // Commits only transactions begun with pAutoCommit true; otherwise it returns
            // mDoNothing and the transaction stays open for an explicit commit or rollback.
            if (mAutoCommit)
            {
                return commitTransaction(pTransGID, pCloseConnection);
            }
            
            return SuccessFailResult.mDoNothing;
        }

        /// <summary>
        /// 退回交易
        /// </summary>
        /// <param name="pTransGID"></param>
        /// <param name="pCloseConnection"></param>
        /// <returns></returns>
        internal virtual SuccessFailResult rollbackTransaction(Guid pTransGID, Boolean pCloseConnection = false)
        {
            if (_Transaction == null)
            {
                return SuccessFailResult.mDoNothing;
            }
            if (mOwnerGID != pTransGID)
            {
                return SuccessFailResult.mDoNothing;
            }

            try
            {
                // As in commitTransaction, a throwing Rollback leaves _Transaction set and the
                // connection open.
                _Transaction.Rollback();
                _Transaction.Dispose();
                _Transaction = null;
            }
            catch (Exception x)
            {
                return SuccessFailResult.createFail("Transaction rollback failed", x);
            }

            if (pCloseConnection)
            {
                _ConnectionManager.closeConnectionInternal();
            }

            return SuccessFailResult.mSuccess;
        }

        /// <summary>
        /// 自動回退交易
        /// </summary>
        /// <param name="pTransGID"></param>
        /// <param name="pCloseConnection"></param>
        /// <returns></returns>
        internal virtual SuccessFailResult rollbackTransactionAutoCommit(Guid pTransGID, Boolean pCloseConnection = false)
        {
            // Rolls back only when the transaction was begun with auto-commit; otherwise nothing
            // changes.
            if (mAutoCommit)
            {
                return rollbackTransaction(pTransGID, pCloseConnection);
            }

            return SuccessFailResult.mDoNothing;
        }

        /// <summary>
        /// 管理器交易比對後綁定交易
        /// </summary>
        /// <param name="pCommand"></param>
        internal virtual void bindTransactionIfExist(DbCommand pCommand)
        {
            // Without an active transaction, the command's Transaction property is left untouched.
            if (mTransaction != null)
            {
                pCommand.Transaction = mTransaction;
            }
        }

        /// <summary>
        /// 管理器交易比對後綁定交易
        /// </summary>
        /// <param name="pCommand"></param>
        internal virtual void bindTransaction(DbCommand pCommand, Boolean pAutoCommitTransaction)
        {
            // Also overwrites mDefaultCommitTransaction, so the latest bind decides whether
            // disposal commits or rolls back. When there is no transaction, neither the command
            // nor the flag changes.
            if (mTransaction != null)
            {
                pCommand.Transaction = mTransaction;
                mDefaultCommitTransaction = pAutoCommitTransaction;
            }
        }

        #region Odd - IDisposable Support，要增加額外功能時調整

        protected virtual void Dispose(bool disposing)
        {
            if (!disposedValue)
            {
                if (disposing)
                {
                }

                // Finishes any still-open transaction, but the result is discarded, so a failed
                // commit or rollback during disposal is not reported.
                closeTransactionInternal();

                _Transaction = null;
                // After this, commit and rollback return mDoNothing because _Transaction is null.
                // beginTransaction fails inside its try and returns a failure result.
                _ConnectionManager = null;
                disposedValue = true;
            }
        }

        /// <summary>
        /// Only the owning Guid can trigger disposal through this overload, and any other Guid is
        /// ignored without notice.
        /// </summary>
        public void Dispose(Guid pOwnerGID)
        {
            if (pOwnerGID != mOwnerGID)
            {
                return;
            }

            Dispose();
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        #endregion
    }
}
