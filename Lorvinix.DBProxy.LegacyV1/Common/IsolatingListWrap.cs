using System;
using System.Linq;
using System.Collections.Generic;

using System.Threading;

using Lorvinix.DBProxy.DBArmor;


namespace Lorvinix.DBProxy.Common
{
    public class IsolatingListWrap<T> : IDisposable    where T : EntityBase
    {
        private List<T> _List;
        private bool _disposed = false;
        private ReaderWriterLockSlim _RWLock;

        public IsolatingListWrap(List<T> pList)
        {
            // The caller's list is kept by reference, not copied, so changes made through pList
            // are seen here.
            _List = pList;

            _RWLock = new ReaderWriterLockSlim();
        }

        public List<T> getList()
        {
            // Many threads can hold the read lock together, so getList calls do not block one
            // another.
            _RWLock.EnterReadLock();
            try
            {
                // ToList makes a new shallow list, so callers can add or remove items without
                // touching the shared list, but the T objects themselves are still shared.
                return _List.ToList();
            }
            finally
            {
                // Runs after the copy is built, so the lock is released even if copying throws.
                _RWLock.ExitReadLock();
            }
        }
        #region Destructor and Dispose Methods

        // This destructor will run only if the Dispose method
        // does not get called.
        // It gives your base class the opportunity to finalize.
        // Do not provide destructors in types derived from this class.
        ~IsolatingListWrap()
        {
            // Do not re-create Dispose clean-up code here.
            // Calling Dispose(false) is optimal for readability and maintainability.
            Dispose(false);
        }

        // Dispose() calls Dispose(true)
        public void Dispose()
        {
            // Call the private Dispose(bool) helper and indicate 
            // that we are explicitly disposing
            this.Dispose(true);

            // Tell the garbage collector that the object doesn't require any
            // cleanup when collected since Dispose was called explicitly.
            GC.SuppressFinalize(this);
        }

        // The Dispose(bool) helper does the actual work.
        // This method will only be called by the Dispose() methods
        // or the destructor
        protected virtual void Dispose(bool pDisposing)
        {
            // 防止资源多次释放
            if (!_disposed)
            {
                try
                {
                    if (pDisposing)
                    {
                    }
                    // cleanup non deterministic resources
                    if (_RWLock != null)
                    {
                        // Runs on both the Dispose and finalizer paths, since the lock is the only
                        // resource held here.
                        _RWLock.Dispose();
                    }
                    _RWLock = null;
                }
                finally
                {
                    // 标记已经释放
                    _disposed = true;
                }
            }
        }

        #endregion
    }
}
