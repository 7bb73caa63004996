/*
 * Hands a list of entities between threads as copies: the constructor keeps the given list and
 * creates a ReaderWriterLockSlim, and getList copies the list while holding the read lock. Dispose
 * releases the lock once and sets the field to null, so getList must not be called afterwards.
 */
using System;
using System.Collections.Generic;
using System.Threading;
using Lorvinix.DBProxy.DBArmor;
using System.Linq;

namespace Lorvinix.DBProxy.Common
{
    /// <summary>
    /// 使列表跨线程间传递时保证线程安全
    /// </summary>
    public class IsolatingListWrap<T> : IDisposable where T : EntityBase
    {
        private List<T> _List;
        private ReaderWriterLockSlim _RWLock;

        public List<T> getList()
        {
            _RWLock.EnterReadLock();
            try
            {
                // ToList builds a new list holding the same entity references, so callers can
                // change the copy without touching the wrapped list.
                return _List.ToList();
            }
            finally
            {
                _RWLock.ExitReadLock();
            }
        }

        public IsolatingListWrap(List<T> pList)
        {
            _List = pList;
            _RWLock = new ReaderWriterLockSlim();
        }

        #region IDisposable成员

        private bool _disposed = false;
        ~IsolatingListWrap()
        {
            Dispose(false);
        }

        /// <summary>
        /// 实现IDisposable
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// 应需要可由子类重载
        /// </summary>
        /// <param name="pDisposing"></param>
        protected virtual void Dispose(bool pDisposing)
        {
            if (_disposed)
            {
                return;
            }

            try
            {
                if (_RWLock != null) _RWLock.Dispose();

                _RWLock = null;
            }
            finally
            {
                // Set in finally so the flag sticks even if disposing the lock throws, and later
                // calls return at the check above.
                _disposed = true;
            }
        }
        #endregion
    }
}
