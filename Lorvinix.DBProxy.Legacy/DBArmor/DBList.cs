/*
 * Keeps a list of entities that remembers every row removed from it, so inserts, updates and
 * deletes can later be submitted together. Each removal path (the class's own Remove methods, the
 * IList interface, or an entity switching its row state to Deleted) detaches the entity's events,
 * appends it to _DeletedList under mRWLockDeleteList and raises eChanged. Rows added through the
 * collection constructor, Add or AddRange are subscribed to their row-state, end-edit and
 * value-changed events. getSubmitList, submitRequird and getComprehensiveDataRowState read the
 * live and deleted rows together, recycle disposes the deleted ones, and Dispose releases both
 * sets.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Data;


namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 数据列表类
    /// 1. 它是List泛型，支持绝大多数List支持的功能
    /// 2. 它复盖了Remove和RemoveAt方法，调用这两方法后，被删除的DBTable
    /// 会被收集到一个DeletedList内存集合中，这个集合的目的是被递交到数据库后执行删除命令时用到的
    /// 3. 增加了DeletedList相关方法
    /// </summary>
    /// <typeparam name="T">数据类型，必须DBTable</typeparam>
    public class DBList<T> : List<T>, System.Collections.IList, System.IDisposable where T : EntityBase, new()
    {
        /// <summary>
        /// 增加ReamveAt时的执行
        /// </summary>
        /// <param name="index"></param>
        void System.Collections.IList.RemoveAt(int index)
        {
            // Explicit IList implementation, so callers holding the list only as IList still queue
            // the row as deleted; an out-of-range index is ignored instead of throwing.
            if ((index < 0) || (index >= this.Count))
                return;
            T _item = this[index] as T;
            _item.setDeleteNotEvent();
            lock (this.mRWLockDeleteList)
            {
                breakEvent(_item);//删除后就应当不受事件管理了
                _DeletedList.Add(_item);
            }
            base.RemoveAt(index);
            // Handlers receive the live _DeletedList itself, not a copy, so they see every row
            // queued so far rather than only this one.
            raiseChangedEvent(_DeletedList);
        }

        /// <summary>
        /// 增加运行Remove的定义编译
        /// </summary>
        /// <param name="value">数据行</param>
        void System.Collections.IList.Remove(object value)
        {
            if (value != null)
            {
                T _item = value as T;
                _item.setDeleteNotEvent();
                lock (this.mRWLockDeleteList)
                {
                    breakEvent(_item);//删除后就应当不受事件管理了
                    _DeletedList.Add(_item);
                }
                base.Remove(_item);
                raiseChangedEvent(_DeletedList);
            }
        }


        /// <summary>
        /// 当由IEnmerable对象实例化时，实行重载
        /// </summary>
        /// <param name="collection"></param>
        public DBList(IEnumerable<T> collection)
            : base(collection)
        {
            // Only this constructor subscribes to the rows it starts with; the parameterless one
            // starts empty, and later rows are bound by Add or AddRange.
            bindListEvent();
        }

        /// <summary>
        /// 构造空列表
        /// </summary>
        public DBList()
        {
        }

        /// <summary>
        /// 绑定事件
        /// </summary>
        private void bindListEvent()
        {
            foreach (T p in this)
            {
                bindEvent(p);
            }
        }

        /// <summary>
        /// 绑定单个项的事件
        /// </summary>
        /// <param name="p"></param>
        protected virtual void bindEvent(T p)
        {
            // Each subscription is mirrored in breakEvent; the removal there uses new delegates
            // for the same methods, which .NET matches by target and method, so the pair undoes
            // exactly what this adds.
            p.eRowStateChanged += new EventHandler<RowStateChangedEventArgs>(rowStateChanged);
            p.eEndEdit += new EventHandler(pItem_eEndEdit);
            p.eValueChanged += new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }

        /// <summary>
        /// 解除一个节的事件关系
        /// </summary>
        /// <param name="p"></param>
        protected virtual void breakEvent(T p)
        {
            p.eRowStateChanged -= new EventHandler<RowStateChangedEventArgs>(rowStateChanged);
            p.eEndEdit -= new EventHandler(pItem_eEndEdit);
            p.eValueChanged -= new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }

        /// <summary>
        /// 增加数据项并且绑定事件
        /// </summary>
        /// <param name="pItem">放入集合的数据符</param>
        public void Add(T pItem)
        {
            // Hides List<T>.Add rather than overriding it, so rows added through a List<T> or
            // ICollection<T> reference skip setInsert, event binding and eChanged; a null row is
            // ignored.
            if (pItem == null) return;
            base.Add(pItem);
            pItem.setInsert(false);
            bindEvent(pItem);
            // A single add reports the whole list to eChanged.
            raiseChangedEvent(this);
        }

        /// <summary>
        /// 增加一批数据
        /// </summary>
        /// <param name="pList"></param>
        public void AddRange(IEnumerable<T> pList)
        {
            // Count() enumerates the source once here; it is then copied to a list so AddRange and
            // the loop see the same rows.
            if (pList == null || pList.Count() <= 0) return;
            pList = pList.ToList();
            base.AddRange(pList);
            IEnumerator<T> it = pList.GetEnumerator();
            while (it.MoveNext())
            {
                it.Current.setInsert(false);
                bindEvent(it.Current);
            }
            // AddRange reports only the rows added by this call.
            raiseChangedEvent(pList);
        }


        /// <summary>
        /// 结束编辑
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void pItem_eEndEdit(object sender, EventArgs e)
        {
            if (sender is T)
            {
                // Row edits raise eChanged with a null list, unlike adds and removals, which pass
                // the affected rows.
                raiseChangedEvent(null);
            }
        }

        /// <summary>
        /// 当列表中数据源数据项的值发生变化时
        /// </summary>
        /// <param name="sender">当前数据项</param>
        /// <param name="e">指定数据项行为属于的集合，当本集合为空时都视为是本集合</param>
        protected void pItem_eValueChanged(object sender, ValueChangedEventArgs e)
        {
            if (sender is T)
            {
                raiseChangedEvent(null);
            }
        }

        /// <summary>
        /// 当数据源中的行状态有发生变化并且是设置为Delete时，将其放到Delete集合中并把自身的
        /// 此条数据删除
        /// </summary>
        /// <param name="sender">当前数据项</param>
        /// <param name="e">当前数据项的行状态</param>
        protected void rowStateChanged(object sender, RowStateChangedEventArgs e)
        {
            // Only a change to Deleted is handled; the row is queued here and then removed from
            // the list directly, so it is queued only once.
            if (sender is T && e.mNewRowState == DataRowState.Deleted)
            {
                T _item = sender as T;
                if (_item != null)
                    lock (mRWLockDeleteList)
                    {
                        breakEvent(_item);//删除后就应当不受事件管理了
                        _DeletedList.Add(_item);
                    }
                base.Remove(_item);//将其参数从自身集合中删除
                raiseChangedEvent(_DeletedList);
            }
        }


        /// <summary>
        /// 设置改变通知，触发上一层的改变事件
        /// </summary>
        /// <param name="sender"></param>
        private void raiseChangedEvent(IEnumerable<T> pList)
        {

            if (eChanged != null)
                eChanged(this, new DBListChangedEventArgs<T>(pList));

        }


        /// <summary>
        /// Raised after every add, removal, edit and value change, carrying the affected list or
        /// null in DBListChangedEventArgs.
        /// </summary>
        public event EventHandler<DBListChangedEventArgs<T>> eChanged;

        /// <summary>
        /// 将删除的集合deleteList返回复制给一个新列表
        /// 线程保护方式
        /// </summary>
        /// <returns>返回集合的复制品</returns>
        public List<T> getDeletedList()
        {
            lock (this.mRWLockDeleteList)
            {
                // Returns a copy taken under the lock, so callers can enumerate it while other
                // threads keep queuing removed rows.
                return _DeletedList.ToList();
            }
        }

        /// <summary>
        /// 返回被删除集合中数据项的个数
        /// 线程保护
        /// </summary>
        public int deleteListCount
        {
            get
            {
                lock (this.mRWLockDeleteList)
                {
                    return _DeletedList.Count();
                }
            }
        }

        /// <summary>
        /// 获得被提交至数据库执行的集合
        /// </summary>
        public List<T> getSubmitList()
        {
            lock (this.mRWLockDeleteList)
            {
                List<T> _driver = new List<T>();

                // Deleted rows come first, then the current rows in list order; the lock covers
                // only the deleted list, and Add and the base list operations do not take it.
                _driver.AddRange(_DeletedList);
                _driver.AddRange(this.ToArray<T>());

                return _driver.ToList();
            }
        }

        /// <summary>
        /// 返回当前DBList集合对象的状态的综合状态
        /// </summary>
        /// <returns></returns>
        public DataRowState getComprehensiveDataRowState()
        {
            // DataRowState is a flags enum, so the states are ORed: one Added and one Unchanged
            // row with nothing deleted give Unchanged|Added (value 6), and any queued deletion
            // starts from Deleted (8) instead of Unchanged. Test bits with HasFlag rather than
            // comparing for equality.
            DataRowState _sta = DataRowState.Unchanged;
            lock (this.mRWLockDeleteList)
            {
                if (_DeletedList != null && _DeletedList.Count > 0)
                    _sta = DataRowState.Deleted;
            }
            foreach (T p in this)
            {
                _sta |= p.mRowState;
            }
            return _sta;
        }



        /// <summary>
        /// 回收一个DBList，即处理那些有标记为删除状态的内存
        /// </summary>
        public void recycle()
        {
            // Disposes the queued deleted entities and empties the queue, after which
            // getSubmitList and submitRequird no longer see them, so call it only once those
            // deletions have been written.
            lock (this.mRWLockDeleteList)
            {
                if (_DeletedList == null || _DeletedList.Count <= 0) return;
                foreach (T p in _DeletedList)
                {
                    breakEvent(p);
                    p.Dispose();
                }
                _DeletedList.Clear();
                return;
            }
        }

        /// <summary>
        /// 判断当前集合是否需要递交数据库操作
        /// </summary>
        /// <returns></returns>
        public bool submitRequird()
        {
            //如有存在删除集合则当然是需要写数据库
            if (deleteListCount > 0) return true;
            //判断当前集合是否有任何项行状态为增加的和更改状态
            return base.Exists(delegate(T p)
            {
                // Only live rows whose state is exactly Added or Modified count; a combined flag
                // value does not match either comparison.
                return (p.mRowState == DataRowState.Added || p.mRowState == DataRowState.Modified);
            });
        }
        #region 泛型集合的数据方法处理

        /// <summary>
        /// 移除指定位置的数据行
        /// </summary>
        /// <param name="pIndex">数据行的编号</param>
        public new void RemoveAt(int pIndex)
        {
            // Hides List<T>.RemoveAt: as in the IList version, an out-of-range index is ignored,
            // and calls made through a List<T> reference remove the row without queuing it.
            if ((pIndex < 0) || (pIndex >= this.Count))
                return;
            T _item = this[pIndex];
            _item.setDeleteNotEvent();
            lock (this.mRWLockDeleteList)
            {
                breakEvent(_item);//删除后就应当不受事件管理了
                _DeletedList.Add(_item);
            }
            base.RemoveAt(pIndex);
            raiseChangedEvent(_DeletedList);
        }

        /// <summary>
        /// 移除指定的项
        /// </summary>
        /// <param name="pItem">数据项</param>
        public new void Remove(T pItem)
        {
            // The Contains check keeps a row that is not in this list from being queued as
            // deleted.
            if (pItem != null && base.Contains(pItem))
            {
                pItem.setDeleteNotEvent();
                lock (this.mRWLockDeleteList)
                {
                    breakEvent(pItem);//删除后就应当不受事件管理了
                    _DeletedList.Add(pItem);
                }
                base.Remove(pItem);
                raiseChangedEvent(_DeletedList);
            }
        }

        /// <summary>
        /// 移除匹配的项
        /// </summary>
        /// <param name="pMatch">匹配方式</param>
        public new void RemoveAll(Predicate<T> pMatch)
        {

            // The predicate runs twice, once in FindAll to queue rows and once in base.RemoveAll
            // to drop them, so it must give the same answer for a row both times; rows are already
            // marked with setDeleteNotEvent before the second run.
            lock (this.mRWLockDeleteList)
            {
                foreach (T p in this.FindAll(pMatch))
                {
                    if (p != null)
                    {
                        breakEvent(p);//删除后就应当不受事件管理了
                        _DeletedList.Add(p);
                        p.setDeleteNotEvent();
                    }
                }
            }

            base.RemoveAll(pMatch);
            raiseChangedEvent(_DeletedList);
        }

        /// <summary>
        /// 移除全部
        /// </summary>
        public void RemoveAll()
        {
            lock (this.mRWLockDeleteList)
            {
                foreach (T p in this)
                {
                    breakEvent(p);//删除后就应当不受事件管理了
                    _DeletedList.Add(p);
                    p.setDeleteNotEvent();
                }
            }
            // This is the inherited List<T>.Clear, so it only empties the list and does not queue
            // the rows a second time.
            this.Clear();
            raiseChangedEvent(_DeletedList);
        }

        #endregion //泛型集合的部分方法复处理


        #region 释放管理资源
        /// <summary>
        /// 被删除列表
        /// </summary>
        protected List<T> _DeletedList = new List<T>();
        /// <summary>
        /// 用于维护线程安全操作被删除项集合时日互锁的对像
        /// </summary>
        protected object mRWLockDeleteList = new object();


        /// <summary>
        /// 析构函数
        /// 当删除时调用
        /// </summary>
        ~DBList()
        {
            // The finalizer path passes false, so the entities are not touched and only the fields
            // are dropped.
            Dispose(false);
        }

        /// <summary>
        /// 实现IDisposable接口
        /// 通过调用Dispose(true) 方法
        /// 该方法是给客户端调用的。
        /// </summary>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);// 将此对象从垃圾收集器的队列中清除
        }

        /// <summary>
        /// Makes a second Dispose a no-op; it is set in finally, so even a Dispose that throws
        /// part-way is not run again.
        /// </summary>
        private bool _disposed = false;
        /// <summary>
        /// 实现IDisposable中的Dispose方法
        /// </summary>
        /// <param name="pDisposing"></param>
        protected virtual void Dispose(bool pDisposing)
        {
            if (_disposed) return;
            try
            {
                // Only an explicit Dispose reaches the rows: live and deleted entities both have
                // their events detached and are disposed.
                if (pDisposing)
                {
                    //释放托管资源
                    lock (this.mRWLockDeleteList)
                    {
                        //释放掉存活项的管理资源
                        foreach (T p in this)
                        {
                            breakEvent(p);
                            p.Dispose();
                        }
                        this.Clear();


                        //释放掉删除项的管理资源
                        foreach (T p in _DeletedList)
                        {
                            breakEvent(p);
                            p.Dispose();
                        }
                        _DeletedList.Clear();
                    }//end use lock
                }//ebd use pDisposing

                // The lock object and deleted list become null on both paths, so any later call
                // that locks or reads them throws, and the list cannot be reused after Dispose.
                mRWLockDeleteList = null;
                _DeletedList = null;
            }
            finally
            {
                _disposed = true;
            }
        }//ebd use Dispose
        #endregion //释放资源
    }//class
}
