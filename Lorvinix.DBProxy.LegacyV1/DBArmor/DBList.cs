/*
 * Keeps a list of entity records and tracks their changes so they can later be submitted to a
 * database. Records added through Add or AddRange get setInsert(false) and are subscribed to their
 * row-state, end-edit and value-changed events, and each of these raises eChanged. Removing a
 * record, or a record reporting its own Deleted state, unsubscribes it and moves it to a locked
 * deleted list. From the live and deleted records, getSubmitList, submitRequird and
 * getComprehensiveDataRowState report what is pending. recycle and Dispose unsubscribe and dispose
 * tracked records, and toDataTable projects DBField-marked properties into a DataTable.
 */
using System;
using System.Collections;
using System.Collections.Generic;
using System.Linq;
using System.Data;
using System.Reflection;
using Lorvinix.ShareModule;
using Lorvinix.Contracts.DBProxy.V1;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// Add, AddRange, Remove, RemoveAt and RemoveAll hide the List&lt;T&gt; members with new rather
    /// than override them, so calls made through a List&lt;T&gt; reference, and
    /// List&lt;T&gt;.Clear, skip the binding and the deleted-list bookkeeping; only IList.Remove
    /// and IList.RemoveAt are re-implemented explicitly.
    /// </summary>
    public class DBList<T> : List<T>, IList, IDisposable
        where T : EntityBase, new()
    {
        #region Event
        /// <summary>
        /// Raised with the records involved: the whole list after Add, the added range after
        /// AddRange, the deleted list after a removal, or null when a bound record ends an edit or
        /// changes a value.
        /// </summary>
        public event EventHandler<DBListChangedEventArgs<T>> eChanged;

        #endregion

        #region Paremeter

        /// <summary>
        /// Holds records taken out of the live list until recycle, resetAndRecycle or Dispose
        /// clears it; every access goes through mRWLockDeleteList.
        /// </summary>
        protected List<T> _DeletedList = new List<T>();
        protected Object mRWLockDeleteList = new Object();

        private bool _disposed = false;

        #endregion



        #region Construect
        /// <summary>
        /// Records passed here are bound to the handlers, but setInsert is not called on them and
        /// no eChanged is raised.
        /// </summary>
        public DBList(IEnumerable<T> collection) : base(collection)
        {
            bindListEvent();
        }

        public DBList()
        {
        }

        private void bindListEvent()
        {
            foreach (T p in this)
            {
                bindEvent(p);
            }
        }

        /// <summary>
        /// Each call adds one more subscription, so a record added twice forwards every change
        /// twice; override together with breakEvent so the two stay symmetric.
        /// </summary>
        protected virtual void bindEvent(T p)
        {
            p.eRowStateChanged += new EventHandler<RowStateChangedEventArgs>(rowStateChanged);
            p.eEndEdit += new EventHandler(pItem_eEndEdit);
            p.eValueChanged += new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }
        /// <summary>
        /// Removing freshly built delegates works because delegates compare equal by target and
        /// method, so these match the ones bindEvent attached.
        /// </summary>
        protected virtual void breakEvent(T p)
        {
            p.eRowStateChanged -= new EventHandler<RowStateChangedEventArgs>(rowStateChanged);
            p.eEndEdit -= new EventHandler(pItem_eEndEdit);
            p.eValueChanged -= new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }
        #endregion
        /// <summary>
        /// A null item is ignored silently; otherwise the item is appended, given setInsert(false),
        /// bound, and eChanged receives the whole list.
        /// </summary>
        public new void Add(T pItem)
        {
            if (pItem == null)
                return;

            base.Add(pItem);

            pItem.setInsert(false);
            bindEvent(pItem);
            raiseChangedEvent(this);
        }
        public new void AddRange(IEnumerable<T> pList)
        {
            // A null or empty range is ignored and raises no change event; the sequence is copied
            // to a list once here, so the same records are stored, marked and bound below.
            if (pList == null || (pList = pList.ToList()).Count() <= 0)
                return;

            // The copied list is enumerated after storing, so each stored record gets
            // setInsert(false) and its handlers.
            base.AddRange(pList);
            IEnumerator<T> lEnum = pList.GetEnumerator();
            while (lEnum.MoveNext())
            {
                lEnum.Current.setInsert(false);
                bindEvent(lEnum.Current);
            }
            raiseChangedEvent(pList);
        }

        #region Event Handler

        protected void pItem_eEndEdit(object sender, EventArgs e)
        {
            if (sender is T)
                raiseChangedEvent(null);
        }

        protected void pItem_eValueChanged(object sender, ValueChangedEventArgs e)
        {
            if (sender is T)
                raiseChangedEvent(null);
        }
        /// <summary>
        /// Handles a record that switches itself to Deleted: it is unbound and queued under the
        /// lock, then removed with base.Remove, because the hidden Remove would call
        /// setDeleteNotEvent and queue it a second time.
        /// </summary>
        protected void rowStateChanged(object sender, RowStateChangedEventArgs e)
        {
            if (sender is T)
            {
                if (e.mNewRowState == DataRowState.Deleted)
                {
                    T lP = sender as T;
                    if (lP != null) 
                    { 
                        lock (mRWLockDeleteList)
                        {
                            breakEvent(lP);
                            _DeletedList.Add(lP);
                        }
                    }
                    base.Remove(lP);
                    raiseChangedEvent(_DeletedList);
                }
            }
        }
        private void raiseChangedEvent(IEnumerable<T> pList)
        {
            if (eChanged != null)
            {
                eChanged(this, new DBListChangedEventArgs<T>(pList));
            }
        }

        #endregion

        #region Method
        /// <summary>
        /// 取得刪除清單
        /// </summary>
        /// <returns>刪除清單</returns>
        public List<T> getDeletedList()
        {
            // Returns a copy so callers can enumerate it outside the lock; the copy holds the same
            // record objects, so recycle later disposes them too.
            lock (mRWLockDeleteList)
            {
                return _DeletedList.ToList();
            }
        }
        /// <summary>
        /// 取得刪除清單數量
        /// </summary>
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
        /// 取得提交清單
        /// </summary>
        /// <returns>提交清單</returns>
        public List<T> getSubmitList()
        {
            // Deleted records come first, then live records in list order; for example 1 deleted
            // and 3 live records give 4 entries with the deleted one at index 0.
            lock (mRWLockDeleteList)
            {
                List<T> lList = new List<T>();
                lList.AddRange(_DeletedList);
                lList.AddRange(this.ToArray());
                return lList.ToList();
            }
        }

        /// <summary>
        /// 取得DTable綜合狀態
        /// </summary>
        /// <returns>狀態</returns>
        public DataRowState getComprehensiveDataRowState()
        {
            // DataRowState is a flags enum, so the result always keeps the Unchanged bit; for
            // example one Added record plus a non-empty deleted list gives
            // Unchanged|Deleted|Added.
            DataRowState lState = DataRowState.Unchanged;
            lock (mRWLockDeleteList)
            {
                if (_DeletedList != null && _DeletedList.Count > 0)
                {
                    lState = DataRowState.Deleted;
                }
            }
            // The live records are read outside the lock, unlike the deleted list.
            foreach (T lP in this)
            {
                lState |= lP.mRowState;
            }
            return lState;
        }

        /// <summary>
        /// 清除已刪除紀錄(不會將此List內容清除)
        /// </summary>
        public void recycle()
        {
            // Unsubscribes, disposes and forgets deleted records only; live records are left
            // untouched.
            lock (mRWLockDeleteList)
            {
                if (_DeletedList == null || _DeletedList.Count <= 0)
                    return;
                foreach (T lP in _DeletedList)
                {
                    breakEvent(lP);
                    lP.Dispose();
                }
                _DeletedList.Clear();
            }
        }

        /// <summary>
        /// 重設狀態(Unchanged)並清除已刪除紀錄資料
        /// </summary>
        public void resetAndRecycle()
        {
            // Live records are reset to Unchanged before deleted ones are disposed, so afterwards
            // getComprehensiveDataRowState can still report other states only for records whose
            // reset leaves them otherwise.
            foreach (T lP in this)
            {
                lP.setUnchanged();
            }
            recycle();
        }

        /// <summary>
        /// 資料是否需要提交(預估，刪除/更新/新增)
        /// </summary>
        /// <returns>true需要/false不需要</returns>
        public bool submitRequird()
        {
            // Any queued deletion alone counts as pending; otherwise it looks for at least one
            // Added or Modified live record.
            if (deleteListCount > 0)
                return true;
            return base.Exists(p => (p.mRowState == DataRowState.Added || p.mRowState == DataRowState.Modified));
        }
        public new void RemoveAt(int pIndex)
        {
            // An out-of-range index returns silently instead of throwing like List<T>.RemoveAt.
            if (pIndex < 0 || pIndex >= Count)
                return;

            T lItem = base[pIndex];
            // The record is marked, unbound and queued before it leaves the live list, and
            // eChanged then receives the deleted list.
            lItem.setDeleteNotEvent();
            lock (mRWLockDeleteList)
            {
                breakEvent(lItem);
                _DeletedList.Add(lItem);
            }
            base.RemoveAt(pIndex);
            raiseChangedEvent(_DeletedList);
        }
        public new void Remove(T pItem)
        {
            // A record not held by this list is ignored, so it never enters the deleted list.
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
        public new void RemoveAll(Predicate<T> pMatch)
        {
            lock (mRWLockDeleteList)
            {
                // The predicate runs here and again in base.RemoveAll, so it must give the same
                // answer both times for the queued records to match the removed ones; null items
                // are removed without being queued.
                List<T> lList = base.FindAll(pMatch);
                foreach (T lP in lList)
                {
                    if (lP != null)
                    {
                        breakEvent(lP);
                        _DeletedList.Add(lP);
                        lP.setDeleteNotEvent();
                    }
                }
            }
            base.RemoveAll(pMatch);
            raiseChangedEvent(_DeletedList);
        }
        /// <summary>
        /// Unlike List&lt;T&gt;.Clear, which is not hidden here, this queues every live record as
        /// deleted before emptying the list.
        /// </summary>
        public void RemoveAll()
        {
            lock (mRWLockDeleteList)
            {
                foreach (T lP in this)
                {
                    breakEvent(lP);
                    _DeletedList.Add(lP);
                    lP.setDeleteNotEvent();
                }
            }
            base.Clear();
            raiseChangedEvent(_DeletedList); 
        }
        #endregion

        #region IDisposable
        ~DBList()
        {
            // Finalizer calls Dispose(false)
            Dispose(false);
        }

        public void Dispose()
        {
            // 必須為true
            Dispose(true);
            // 通知垃圾回收機制不再呼叫終結施(Finalizer)
            GC.SuppressFinalize(this);
        }


        /// <summary>
        /// After the first call the lock object and deleted list are null, so later calls to
        /// members that lock or read the deleted list throw.
        /// </summary>
        protected virtual void Dispose(bool pDisposing)
        {
            // 確認是否已被 Dispose 過
            if (!_disposed)
            {
                try
                {
                    if (pDisposing)
                    {
                        lock (mRWLockDeleteList)
                        {
                            foreach (T lP in this)
                            {
                                breakEvent(lP);
                                lP.Dispose();
                            }
                            // This is List<T>.Clear, so disposed live records are not queued as
                            // deleted and no eChanged is raised.
                            this.Clear();
                            foreach (T lP in _DeletedList)
                            {
                                breakEvent(lP);
                                lP.Dispose();
                            }
                            _DeletedList.Clear();
                        }
                    }

                    // Note that this is not thread safe.
                    // Another thread could start disposing the object
                    // after the managed resources are disposed,
                    // but before the disposed flag is set to true.
                    // If thread safety is necessary, it must be
                    // implemented by the client.
                    mRWLockDeleteList = null;
                    _DeletedList = null;
                }
                finally
                {
                    // 使用 _disposed 這個成員變數
                    // 表示此物件已被 Dispose 過
                    _disposed = true;
                }
            }
        }

        #endregion

        #region Sys List

        /// <summary>
        /// Reached only through an IList reference; value is expected to be a T, and, unlike the
        /// typed Remove, no containment check is made before it is marked and queued.
        /// </summary>
        void IList.Remove(object value)
        {
            if (value != null)
            {
                T lP = value as T;
                lP.setDeleteNotEvent();
                lock (mRWLockDeleteList)
                {
                    breakEvent(lP);
                    _DeletedList.Add(lP);
                }
                base.Remove(lP);
                raiseChangedEvent(_DeletedList);
            }
        }
        /// <summary>
        /// Same bookkeeping as the typed RemoveAt, with the same silent return for an out-of-range
        /// index.
        /// </summary>
        void IList.RemoveAt(int index)
        {
            if (index < 0 || index >= Count)
                return;
            object lValue = base[index];
            T lP = lValue as T;
            lP.setDeleteNotEvent();
            lock (mRWLockDeleteList)
            {
                breakEvent(lP);
                _DeletedList.Add(lP);
            }
            base.RemoveAt(index);
            raiseChangedEvent(_DeletedList);
        }
        #endregion


        #region Parse To DataTable
        /// <summary>
        /// 取得DB資料欄位名稱
        /// </summary>
        /// <param name="pProperty">Property</param>
        /// <returns>成功時回傳資料欄位名稱</returns>
        private OKCancelResult<string> getDBFieldNameFromProperty(PropertyInfo pProperty)
        {
            // Only properties carrying DBFieldAttribute count; the column name falls back to the
            // property name when the attribute gives none, e.g. Amount with an empty mDBFiledName
            // maps to "Amount", with "AMT" to "AMT".
            string lDBFieldName = pProperty.Name;
            if (pProperty.IsDefined(typeof(DBFieldAttribute), true) == true)
            {
                DBFieldAttribute lFDNameAttri = Attribute.GetCustomAttribute(pProperty, typeof(DBFieldAttribute)) as DBFieldAttribute;
                if (lFDNameAttri != null)
                {
                    if (string.IsNullOrEmpty(lFDNameAttri.mDBFiledName) == false)
                    {
                        lDBFieldName = lFDNameAttri.mDBFiledName;
                    }
                }
                return OKCancelResult<string>.createOK(lDBFieldName);
            }
            return OKCancelResult<string>.createCancel("Not a DB field");
        }

        /// <summary>
        /// DBList轉換為DataTable(需要轉換請明確列出Class中DB的欄位名稱與型態)
        /// </summary>
        /// <param name="pTableName">Table名稱</param>
        /// <returns></returns>
        public SuccessFailResult<DataTable> toDataTable(string pTableName)
        {
            try
            {
                // Columns come from the public properties of T that getDBFieldNameFromProperty
                // accepts; two properties mapping to one name make Columns.Add throw, which the
                // catch turns into a failure result.
                DataTable lDBOutYprmn = new DataTable(pTableName);
                //Set DataTable
                foreach (PropertyInfo lPropertyInfo in typeof(T).GetProperties())
                {
                    OKCancelResult<string> lResult = getDBFieldNameFromProperty(lPropertyInfo);
                    if (lResult.isTrue())
                    {
                        // Nullable types are unwrapped because a DataColumn cannot hold
                        // Nullable<T>; an int? property becomes an Int32 column, and a null value
                        // is written as DBNull below.
                        lDBOutYprmn.Columns.Add(lResult.mValue, Nullable.GetUnderlyingType(lPropertyInfo.PropertyType) ?? lPropertyInfo.PropertyType);
                    }
                }

                //Build Data Table
                if (this.Count <= 0)
                {
                    // An empty list yields DoNothing rather than the empty table whose columns
                    // were just built.
                    return SuccessFailResult<DataTable>.createDoNothing("Table no record");
                                    
                }

                foreach (T lP in this)
                {
                    DataRow lDBRow = lDBOutYprmn.NewRow();
                    // The attribute lookup is repeated for every property of every row, so the
                    // columns match the ones set up above.
                    foreach (PropertyInfo lPropertyInfo in typeof(T).GetProperties())
                    {
                        OKCancelResult<string> lResult = getDBFieldNameFromProperty(lPropertyInfo);
                        if (lResult.isTrue())
                        {
                            lDBRow[lResult.mValue] = lPropertyInfo.GetValue(lP) ?? DBNull.Value;
                        }
                    }
                    lDBOutYprmn.Rows.Add(lDBRow);
                }
                return SuccessFailResult<DataTable>.createSuccess(lDBOutYprmn);
            }
            catch (Exception ex)
            {
                // Any exception while building the table is returned as a failure result instead
                // of propagating.
                return SuccessFailResult<DataTable>.createExceptionFail("{A52FC884-6F41-499E-90B7-8B0A99599062}", "toDataTable", ex);
            }
        }
        #endregion
    }
}
