/*
 * Releases the armor following the dispose pattern. Dispose() runs the cleanup with managed
 * disposal and stops finalization, while the finalizer runs it without disposing the other
 * objects. Both paths drop every reference the armor holds, and _disposed makes later calls return
 * at once.
 */
using System;
using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy.DBArmor
{
    public partial class DbArmorBase<T> : IDisposable, IDBLink where T : EntityBase, new()
    {
        /// <summary>
        /// 析构
        /// </summary>
        ~DbArmorBase()
        {
            // 释放托营和非托营资源
            Dispose(false);
        }
        /// <summary>
        /// 销毁对像
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            // After an explicit dispose the finalizer has nothing left to do, so it is skipped.
            GC.SuppressFinalize(this);
        }
        /// <summary>
        /// 销毁对像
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
                // Only the explicit path disposes the agent, the conditions and the default
                // objects. On the finalizer path those objects may already have been finalized, so
                // their references are only cleared below.
                if (pDisposing)
                {
                    //释放对台资源
                    if (mDBAgent != null)
                    {
                        mDBAgent.Dispose();
                    }
                    //释放其他资源
                    if (_LinkObject != null)
                    {
                        _LinkObject.Clear();
                    }
                    if (_Condition1 != null)
                    {
                        _Condition1.Dispose();
                    }
                    if (_Condition2 != null)
                    {
                        _Condition2.Dispose();
                    }
                    if (_DefaultData != null)
                    {
                        _DefaultData.Dispose();
                    }
                    if (mDefaultList != null)
                    {
                        mDefaultList.Dispose();
                    }
                }
                //释放对象
                mDefaultList = null;
                _DefaultData = null;
                mFunctions = null;
                mDBAgent = null;
                _LinkObject = null;
                mStatistics = null;
                mOutput = null;
                _Condition1=null;
                _Condition2=null;
            }
            finally
            {
                // Set in finally, so a Dispose call that throws still marks the armor disposed,
                // and the cleanup is not run again.
                _disposed = true;
            }
        }
    }
}
