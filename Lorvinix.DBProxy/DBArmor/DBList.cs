/*
 * Keeps a generic list of EntityBase items and holds removed items in a separate deleted list, so
 * a later submit can also send the deletions. Items that enter through the constructor, Add or
 * AddRange get their row-state, end-edit and value-changed events bound to this list, and each of
 * these changes raises eChanged. When an item's row state turns Deleted, rowStateChanged moves it
 * out of the list. The Remove methods instead mark the item deleted through setDeleteNotEvent and
 * do the same move. getSubmitList hands deleted and live items to the caller, and recycle
 * afterwards disposes and clears the deleted ones.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Collections;
/*
 * 基于范型对EntityBase集合的继续封装
 * 将删除的对像进行额外的存储，以便后续的database删除操作
 * 所有可能导致赋值产生副作用的的地方都已经进行了拦截
 * 源代码在.Net Framework4.5下进行开发
 */
namespace Lorvinix.DBProxy.DBArmor
{
    public class DBList<T> : List<T>, IList, IDisposable
                             where T : EntityBase,new()   
    {

        /// <summary>
        /// Raised with this list as sender. The payload differs by cause: the whole list after Add,
        /// only the new items after AddRange, the deleted list after any removal, and null when an
        /// item's content changed.
        /// </summary>
        public event EventHandler<DBListChangedEventArgs<T>> eChanged; // 当集合列表中的内容发生变化时发生通知

        /// <summary>
        /// Holds the items taken out of the live list, already unbound from this list, until
        /// recycle or Dispose clears them. Every access goes through mRWLockDeleteList.
        /// </summary>
        protected List<T> _DeletedList = new List<T>(); //删除列表
        protected object mRWLockDeleteList = new object();

        #region 构造函数

        /// <summary>
        /// Binds events on the initial items but does not call setInsert on them, unlike Add and
        /// AddRange.
        /// </summary>
        public DBList(IEnumerable<T> collection)
            : base(collection)
        {
            bindListEvent();
        }
        public DBList()
            : base()
        { 
        
        }
        #endregion


        #region 额外接口

        /// <summary>
        /// 获得被删除对像的的列表
        /// </summary>
        /// <returns></returns>
        public List<T> getDeletedList()
        {
            // ToList hands back a new list, so callers can enumerate it after the lock is released
            // without seeing later deletions.
            lock (mRWLockDeleteList) {
                return (this._DeletedList.ToList());
            }
        }

        public int deleteListCount
        {
            get
            {
                lock (mRWLockDeleteList)
                {
                    return _DeletedList.Count();
                }
            }
        }

        /// <summary>
        ///  获得可需要提交的列表，包括删除的列表，已经被修改的列表，已经增加的列表
        /// </summary>
        /// <returns></returns>
        public List<T> getSubmitList()
        {
            lock (mRWLockDeleteList)
            {
                // Deleted items come first, then every live item whatever its row state, so
                // Unchanged items are included and the caller must filter them.
                List<T> listee = new List<T>();
                listee.AddRange(_DeletedList);
                listee.AddRange(this.ToArray());
                return (listee.ToList());
            }
        }

        /// <summary>
        /// 集合列表中的对像都在本地完成了增删修改操作以后RowState的操作结果
        /// </summary>
        /// <returns></returns>
        public DataRowState getComprehensiveDataRowState()
        {
            // DataRowState is a flags enum, so the result is the union of all states seen.
            // Unchanged stays set because it is the start value. Example: one deleted item plus
            // one Added and one Unchanged live item gives Unchanged|Deleted|Added = 2|8|4 = 14.
            // The live items are read outside the lock.
            DataRowState mState = DataRowState.Unchanged;
            lock (mRWLockDeleteList)
            {
                if (_DeletedList != null && _DeletedList.Count > 0)
                    mState = DataRowState.Deleted;
            }
            //如果被删除的list中有元素则返回Deleted
            foreach (T p in this)
            {
                mState |= p.mRowState;
            }
            return mState;
        }

        /// <summary>
        /// 回收资源
        /// 将删除列表清空
        /// </summary>
        public void recycle()
        {
            lock (mRWLockDeleteList)
            {
                if (_DeletedList == null || _DeletedList.Count == 0)
                    return;

                foreach (T p in _DeletedList)
                {
                    // Deleted items were already unbound when they were removed. Removing a
                    // handler that is no longer attached does nothing, so this call is harmless.
                    breakEvent(p);
                    p.Dispose();
                }
                _DeletedList.Clear();
            }
        }

        /// <summary>
        /// 判断集合中是否有需要提交的内容
        /// 可以用于在submitChanges之前的判断
        /// </summary>
        /// <returns></returns>
        public bool submitRequird() {
            // Answers true as soon as anything was deleted. Otherwise it answers true only if some
            // live item is Added or Modified, so Unchanged or Detached items alone give false.
            if (this.deleteListCount > 0)
                return true;
            else
                return this.Exists(p => p.mRowState == DataRowState.Added || p.mRowState == DataRowState.Modified);     
        }

        #endregion

        #region event传播

        /// <summary>
        /// 当集合列表中的元素被add的时候需要对add的情况进行event的订阅
        /// 由于结合本身添加的原有方法会导致传播中断，所以需要重载这些方法
        /// 例如当外部调用List中的add方法时，此处bindItemEvent()不会被调用，
        /// EntityPropertyChanged当然也不会被调用，这种情况下传播链被断开
        /// </summary>
        private void bindListEvent()
        {
            foreach (T p in this)
            {
                bindEvent(p);
            }
        }

        /// <summary>
        /// 添加对EntityPropertyChanged的对像的订阅
        /// </summary>
        /// <param name="p"></param>
        protected virtual void bindEvent(T p)
        {
            // Each call adds one more subscription, so an item bound twice raises eChanged twice
            // per change. breakEvent removes one subscription per call.
            p.eRowStateChanged += new EventHandler<RowStateChangedEventArgs>(this.rowStateChanged);
            p.eEndEdit += new EventHandler(pItem_eEndEdit);
            p.eValueChanged+=new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }

        /// <summary>
        /// 取消对EntityPropertyChanged的对像的订阅
        /// </summary>
        /// <param name="p"></param>
        protected virtual void breakEvent(T p)
        {
            // Delegate removal matches on target and method, so these new delegate instances
            // detach the handlers that bindEvent attached.
            p.eRowStateChanged -= new EventHandler<RowStateChangedEventArgs>(this.rowStateChanged);
            p.eEndEdit -= new EventHandler(pItem_eEndEdit);
            p.eValueChanged -= new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }

        /// <summary>
        /// 重载了List的add方法，常规操作会导致传播链的终结，
        /// 这里重新添加了传播链的功能
        /// </summary>
        /// <param name="pItem"></param>
        public new void Add(T pItem)
        {
            // A null item is ignored without an event.
            if (pItem == null)
                return;
            base.Add(pItem);
            // setInsert runs before bindEvent, so no event it raises can reach this list. Because
            // these methods hide rather than override, calls made through a List<T> reference go
            // to the base method and skip all of this.
            pItem.setInsert(false);
            //添加对动态增加对像的event监听
            bindEvent(pItem);
            //直接连接到列表发生改变事件
            raiseChangedEvent(this);
        }
        /// <summary>
        /// 重载了List的AddRange方法，常规操作会导致传播链的终结，
        /// 这里重新添加了传播链的功能
        /// </summary>
        /// <param name="pList"></param>
        public new void AddRange(IEnumerable<T> pList)
        {
            // pList is copied to a list once here, so the same items are stored, marked and bound
            // below.
            if (pList == null || (pList = pList.ToList()).Count() <= 0)
                return;
            base.AddRange(pList);
            IEnumerator<T> mChilds = pList.GetEnumerator();
            while (mChilds.MoveNext())
            {
                mChilds.Current.setInsert(false);
                bindEvent(mChilds.Current);
            }
            // An empty or null input returns before this line, so eChanged is raised only when
            // items were actually added.
            raiseChangedEvent(pList);
        }

        /// <summary>
        /// listchanged事件传播
        /// 将item的endedit作为集合的listchanged的发送条件
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void pItem_eEndEdit(object sender, EventArgs e)
        {
            // Events from senders that are not T are dropped. A null payload tells subscribers
            // that an item's content changed, not the list's membership.
            if (sender is T)
                raiseChangedEvent(null);
        }
        protected void pItem_eValueChanged(object sender, ValueChangedEventArgs e)
        {
            if (sender is T)
                raiseChangedEvent(null);
        }
        protected void rowStateChanged(object sender, RowStateChangedEventArgs e)
        {
            if (sender is T)
            {
                // Only a change to Deleted is acted on. Other row-state changes raise no eChanged
                // from this handler.
                if (e.mNewRowState == DataRowState.Deleted)
                {
                    T mEntity=sender as T;
                    if (mEntity != null) {
                        lock (mRWLockDeleteList)
                        {
                            breakEvent(mEntity);
                            _DeletedList.Add(mEntity);
                        }
                    }
                    // Removes the item from the live list only, since it is already in the deleted
                    // list and unbound.
                    base.Remove(mEntity);
                    // Subscribers get the whole deleted list, so they see every item deleted since
                    // the last recycle, not just this one.
                    raiseChangedEvent(_DeletedList);
                }
            }
        }

        private void raiseChangedEvent(IEnumerable<T> pList) {
            if (eChanged != null)
            {
                eChanged(this, new DBListChangedEventArgs<T>(pList));
            }
        }
        #endregion     
        
        #region 重载List父类方法
        /// <summary>
        /// The finalizer passes false, so it leaves the items alone and only nulls this list's own
        /// fields.
        /// </summary>
        ~DBList()
        {
            Dispose(false);
        }

        /// <summary>
        /// RemoveAt,Remove,RemoveAll特殊处理
        /// 将停用被删除对像的事件传播
        /// </summary>
        /// <param name="pIndex"></param>
        
        public new void RemoveAt(int pIndex)
        {
            // An out-of-range index is ignored, whereas List<T>.RemoveAt would throw.
            if (pIndex < 0 || pIndex >= this.Count)
                return;
            T removeItem=this[pIndex];
            // If this call raised eRowStateChanged with Deleted while the item is still bound,
            // rowStateChanged would also add the item to the deleted list. Marking it before
            // breakEvent relies on that event not being raised.
            removeItem.setDeleteNotEvent();
            lock (mRWLockDeleteList)// 下面多个操作同步锁
            {
                breakEvent(removeItem);
                _DeletedList.Add(removeItem);
            }
            // 刪除存储对像
            base.RemoveAt(pIndex);
            raiseChangedEvent(_DeletedList);
        }

        public new void Remove(T pItem)
        {
            // An item that is not in the list leaves both lists unchanged and raises no event.
            if (pItem != null && base.Contains(pItem))
            {
                pItem.setDeleteNotEvent();
                lock (mRWLockDeleteList)
                {
                    breakEvent(pItem);
                    _DeletedList.Add(pItem);
                }
                base.Remove(pItem);
                raiseChangedEvent(_DeletedList);
            }
        }

        /// <summary>
        /// The predicate runs twice, once in FindAll and once in base.RemoveAll, with
        /// setDeleteNotEvent called in between. It must match the same items both times, which
        /// breaks if it tests row state. A null item that matches is removed but not recorded.
        /// </summary>
        public new void RemoveAll(Predicate<T> pMatch)
        {           
            lock (mRWLockDeleteList)
            {
                List<T> mRe = FindAll(pMatch);
                foreach(T p in mRe){
                    if(p!=null){
                        breakEvent(p);
                        _DeletedList.Add(p);
                        p.setDeleteNotEvent();
                    }
                }   
            }

            base.RemoveAll(pMatch);
            raiseChangedEvent(_DeletedList);
        }

        public new void RemoveAll() {
            lock (mRWLockDeleteList)
            {
                // Clears every live item into the deleted list. Calling this on an empty list
                // still raises eChanged.
                foreach (T p in this) {
                    breakEvent(p);
                    _DeletedList.Add(p);
                    p.setDeleteNotEvent();
                }
            }
            this.Clear();
            raiseChangedEvent(_DeletedList);
        }

        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        private bool _disposed = false;
        /// <summary>
        /// Dispose(true) disposes every live and deleted item, so this list owns its items and they
        /// must not still be in use elsewhere. _disposed is set in finally, so if an item's Dispose
        /// throws, the remaining items are never disposed and later calls return at once.
        /// </summary>
        protected virtual void Dispose(bool pDisposing)
        {
            if (this._disposed) return;
            try
            {
                if (pDisposing)
                {
                    lock (mRWLockDeleteList)// 下面多个操作同步锁
                    {
                        foreach (T p in this)
                        {
                            breakEvent(p);
                            p.Dispose();
                        }
                        this.Clear();

                        foreach (T p in _DeletedList)
                        {
                            breakEvent(p);
                            p.Dispose();
                        }
                        _DeletedList.Clear();
                    }
                }
                // After this, any member that locks on mRWLockDeleteList throws, because lock on
                // null raises ArgumentNullException. Call nothing that uses the deleted list after
                // Dispose.
                this.mRWLockDeleteList = null;
                this._DeletedList = null;
            }
            finally
            {
                this._disposed = true;
            }
        }

        /// <summary>
        /// Explicit IList implementation, so removals made through the non-generic interface, such
        /// as data binding, are also tracked as deletions.
        /// </summary>
        void IList.Remove(object value) // System.Collection.IList
        {
            if (value == null)
                return;
            T mEntity = value as T;
            mEntity.setDeleteNotEvent();
            lock (mRWLockDeleteList)
            {
                breakEvent(mEntity);
                _DeletedList.Add(mEntity);
            }
            base.Remove(mEntity);
            raiseChangedEvent(_DeletedList);
        }
        /// <summary>
        /// Same as the public RemoveAt, reached through the non-generic IList interface.
        /// </summary>
        void IList.RemoveAt(int index) // System.Collection.IList
        {
            if (index < 0 || index >= this.Count)
                return;

            object removedItem = this[index];
            T entity = removedItem as T;
            entity.setDeleteNotEvent();
            lock (mRWLockDeleteList)
            {
                breakEvent(entity);
                _DeletedList.Add(entity);
            }
            base.RemoveAt(index);
            raiseChangedEvent(_DeletedList);
        }
        #endregion            
 

    }// end class
}
