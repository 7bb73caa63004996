/*
 * Wraps a caller's list and hands out copies of it, each taken while holding the read lock of a
 * ReaderWriterLockSlim, so a reader gets its own snapshot. The lock lives until Dispose or the
 * finalizer releases it. After that the lock field is null, so getList must not be called.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Threading;
using Lorvinix.DBProxy.DBArmor;

namespace Lorvinix.DBProxy.Common
{
    /// <summary>
    /// 线程隔绝        
    /// </summary>
    /// <typeparam name="T"></typeparam>
    public class IsolatingListWrap<T> :IDisposable where T:EntityBase
    {
        /// <summary>
        /// The wrapper keeps the caller's own list, not a copy, so the caller's later changes show
        /// up in the next snapshot.
        /// </summary>
        List<T> _List;
        private ReaderWriterLockSlim _RWLock;
        public List<T> getList()
        {
            _RWLock.EnterReadLock();
            try
            {
                // ToList builds a new list, so callers can add to or remove from the result
                // without touching the wrapped list; the entities inside are the same objects.
                return _List.ToList();
            }
            finally
            {
                _RWLock.ExitReadLock();
            }
        }

        public IsolatingListWrap(List<T> pList)
        {
            this._List = pList;
            _RWLock = new ReaderWriterLockSlim();
        }
        #region IDisposable实现

        // 使用终结器，保证自身被销毁。

        ~IsolatingListWrap()
        {
            // 由终结器调用，值为false
            Dispose(false);
        }

        public void Dispose()
        {
            // 由用户调用，值为true
            Dispose(true);

            // 处理资源完成后，无需再触发终结器。这
            // 将节省垃圾回收器上的工作
            GC.SuppressFinalize(this);
        }

        private Boolean _disposed = false;
        // 只能从以下区域调用此方法：
        // 1. 用户，调用Dispose()
        // 2. 重写基类中的Dispose(bool disposing)函数
        protected virtual void Dispose(Boolean pDisposing)
        {
            // 如果已经Dispose, 立即返回
            if (this._disposed)
            {
                return;
            }

            try
            {
                if (this._RWLock != null)
                {
                    this._RWLock.Dispose();
                }
                // Nulling the field, together with _disposed, keeps a second pass (for example the
                // finalizer after an explicit Dispose) from disposing the lock twice.
                this._RWLock = null;
                // 调用本身的处理过程
            }
            finally
            {
                // 标记已经被处理
                _disposed = true;
            }
        }
        #endregion
    }
}
