/*
 * Lets entity objects announce edits, value changes and row-state changes through events, and
 * keeps them in a list that listens to those events. EventList subscribes to each item it receives
 * and relays each end-of-edit or value change as an eChanged event. When an item reports its row
 * state as Deleted, the list unsubscribes from it and removes it. The list's add and remove
 * methods hide List<T>'s with new, so subscribing and unsubscribing happen only when these methods
 * are called through an EventList-typed reference. ValueChangedEventArgs, RowStateChangedEventArgs
 * and DBListChangedEventArgs carry the details of each event.
 */
using System;
using System.Collections.Generic;
using System.Data;
using Newtonsoft.Json;
using System.Runtime.Serialization;
using Lorvinix.ShareModule;
using System.Linq;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// OptIn JSON serialization and DataContract write only members marked for it, and none of the
    /// events here carry such a mark.
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract]
    public class EntityEventBase
    {
        /// <summary>
        /// 开始编辑调用
        /// </summary>
        public event EventHandler eBeginEdit;
        /// <summary>
        /// 结束编辑调用
        /// </summary>
        public event EventHandler eEndEdit;
        /// <summary>
        /// 值变化调用
        /// </summary>
        public event EventHandler<ValueChangedEventArgs> eValueChanged;
        /// <summary>
        /// 行状态变化调用
        /// </summary>
        public event EventHandler<RowStateChangedEventArgs> eRowStateChanged;
        /// <summary>
        /// Every raise method checks for subscribers first, because invoking a null event delegate
        /// throws. Each one passes this entity as sender.
        /// </summary>
        protected void raiseRowStateChangedEvent(DataRowState pOldRowState, DataRowState pNewRowState)
        {
            if (this.eRowStateChanged != null)
            {
                this.eRowStateChanged(this, new RowStateChangedEventArgs(pOldRowState, pNewRowState));
            }
        }
        /// <summary>
        /// The sender parameter is ignored, and subscribers see this entity as sender, which is
        /// what EventList's handlers test with 'is T'.
        /// </summary>
        protected void raiseBeginEditEvent(object sender, EventArgs e)
        {
            if (this.eBeginEdit != null)
            {
                this.eBeginEdit(this, e);
            }
        }
        protected void raiseEndEditEvent(object sender, EventArgs e)
        {
            if (this.eEndEdit != null)
            {
                this.eEndEdit(this, e);
            }
        }
        /// <summary>
        /// 调用全属性变化对象
        /// </summary>
        public void raiseValueChangedEvent()
        {
            if (this.eValueChanged != null)
            {
                // Every call hands handlers the same static instance, whose name and values are
                // all null.
                this.eValueChanged(this, ValueChangedEventArgs.emtpy);
            }
        }
        /// <summary>
        /// 调用指定属性变化对象
        /// </summary>
        /// <param name="valueName"></param>
        public void raiseValueChangedEvent(string valueName)
        {
            if (this.eValueChanged != null)
            {
                // Only the name is set, and the old and new values stay null.
                this.eValueChanged(this, new ValueChangedEventArgs(valueName));
            }
        }
        /// <summary>
        /// 调用制定属性变化对象
        /// </summary>
        /// <param name="args"></param>
        public void raiseValueChangedEvent(ValueChangedEventArgs args)
        {
            if (this.eValueChanged != null)
            {
                this.eValueChanged(this, args);
            }
        }
    }

    /// <summary>
    /// 值变化的事件参数,派生自EventArgs
    /// </summary>
    public class ValueChangedEventArgs : EventArgs
    {
        /// <summary>
        /// Public, writable fields, filled by the chained constructors below.
        /// </summary>
        public object mValueOld;
        public object mValueNew;
        public string mValueName;
        /// <summary>
        /// 默认构造函数
        /// </summary>
        public ValueChangedEventArgs()
        {
        }
        /// <summary>
        /// 带参数构造函数
        /// </summary>
        public ValueChangedEventArgs(string valueName)
        {
            this.mValueName = valueName;
        }

        /// <summary>
        /// 带参数构造函数
        /// </summary>
        public ValueChangedEventArgs(string valueName, object newValue)
            : this(valueName)
        {
            this.mValueNew = newValue;
        }
        /// <summary>
        /// 带参数构造函数
        /// </summary>
        public ValueChangedEventArgs(string valueName, object newValue, object oldValue)
            : this(valueName, newValue)
        {
            // Chains through the two- and one-argument constructors, so ("Name", 5, 3) sets
            // mValueName, then mValueNew to 5, then mValueOld to 3.
            this.mValueOld = oldValue;
        }
        /// <summary>
        /// 空对象
        /// </summary>
        public static ValueChangedEventArgs emtpy = new ValueChangedEventArgs();
        /// <summary>
        /// 创建属性值变化参数 (DalnoLix.Entity DataStatusManage)
        /// </summary>
        public static ValueChangedEventArgs create(string valueName, object newValue, object oldValue)
        {
            return new ValueChangedEventArgs(valueName, newValue, oldValue);
        }
        /// <summary>
        /// 创建值变化参数, without a property name
        /// </summary>
        public static ValueChangedEventArgs create(object newValue, object oldValue)
        {
            // The name is string.Empty rather than null, which is how the result differs from the
            // shared emtpy instance.
            return new ValueChangedEventArgs(string.Empty, newValue, oldValue);
        }
    }
    

    /// <summary>
    /// 继承泛型列表,用于描述数据表的行列表,
    /// 该类型集成了IBindingList接口,因此可以使用Bind对象数据的列表操作;
    /// T类型除有string mTableName; 字段外还在实现上除视图外均应该派生自EntityEventBase 或其子类定义属性,如:
    ///         //[DataMember]
    ///        //public decimal ADMDIVID
    ///        //{
    ///        //    get { return _ADMDIVID; }
    ///        //    set
    ///        //    {
    ///        //        _ADMDIVID = value;
    ///        //        raiseValueChangedEvent("ADMDIVID");
    ///        //    }
    ///        //}
    ///        //重要过程:
    ///        // 使用构造
    ///        //public DBCDv(DBCD pEntity):base(pEntity){}
    /// 后续的应用需要重载DBCxx类型，而且这个类型应该派生自上面的T，本应泛型的定义为T，
    /// 但那样在ds_DDL类型的开发中会出现循环引用，因为需要索引到派生类型。
    /// </summary>
    /// <typeparam name="T"></typeparam>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class EventList<T> : List<T>, IDisposable 
        where T : EntityEventBase, new()
    {
        /// <summary>
        /// 当DBList 变化时就调用该方法
        /// </summary>
        public event EventHandler<DBListChangedEventArgs<T>> eChanged;

        private bool _disposed = false;
        /// <summary>
        /// List&lt;T&gt; copies the items, and each one is then subscribed to. The parameterless
        /// constructor starts with no items and no subscriptions.
        /// </summary>
        public EventList(IEnumerable<T> collection)
            : base(collection)
        {
            bindListEvent();
        }
        private void bindListEvent()
        {
            foreach (T lItem in this)
            {
                bindEvent(lItem);
            }            
        }
        /// <summary>
        /// Subscribes to row-state, end-edit and value-change events, but not begin-edit. An
        /// override that adds subscriptions needs a matching breakEvent override, since every
        /// removal path calls breakEvent.
        /// </summary>
        protected virtual void bindEvent(T p)
        {
            p.eRowStateChanged += new EventHandler<RowStateChangedEventArgs>(rowStateChanged);
            p.eEndEdit += new EventHandler(pItem_eEndEdit);
            p.eValueChanged += new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }
        protected virtual void breakEvent(T p)
        {
            // Removing with a new delegate works because delegates for the same method and target
            // compare equal. Removing a handler that is not subscribed changes nothing.
            p.eRowStateChanged -= new EventHandler<RowStateChangedEventArgs>(rowStateChanged);

            p.eEndEdit -= new EventHandler(pItem_eEndEdit);
            p.eValueChanged -= new EventHandler<ValueChangedEventArgs>(pItem_eValueChanged);
        }
        /// <summary>
        /// 对于批量添加的数据需要该方法
        /// </summary>
        /// <param name="pItem"></param>
        public void addNotEvent(T pItem)
        {
            // Null items are skipped silently. The item is added and subscribed to, but eChanged
            // is not raised.
            if (pItem == null) return;
            base.Add(pItem);
            this.bindEvent(pItem);
        }
        /// <summary>
        /// 添加一个元素
        /// </summary>
        /// <param name="pItem"></param>
        public new void Add(T pItem)
        {
            this.addNotEvent(pItem);
            // The whole list, not the single item, is reported as the changed set.
            this.raiseChangedEvent(this);
        }
        /// <summary>
        /// 添加指定列表
        /// </summary>
        /// <param name="pList"></param>
        public new void AddRange(IEnumerable<T> pList)
        {
            // pList is copied to a list once here, so the same items are stored and bound below.
            if (pList == null || (pList = pList.ToList()).Count() <= 0) return;
            // Adds the items, subscribes to each one, then raises eChanged with only the new
            // items. Null or empty input returns before any event.
            base.AddRange(pList);
            IEnumerator<T> lEne = pList.GetEnumerator();
            while (lEne.MoveNext())
            {
                this.bindEvent(lEne.Current);
            }
            this.raiseChangedEvent(pList);
        }
        /// <summary>
        /// 当子对象编辑完毕时,触发父列表当变化对象事件：eChange(this,null);表示数组中多个对象变化
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void pItem_eEndEdit(object sender, EventArgs e)
        {
            // Item edits report a null changed set, meaning several items may have changed.
            // Senders that are not T are ignored.
            if (sender is T) raiseChangedEvent(null);
        }
        /// <summary>
        /// 当子对象值Squery变化当时,触发父列表当变化对象事件：eChange(this,null);表示数组中多个对象变化
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        protected void pItem_eValueChanged(object sender, ValueChangedEventArgs e)
        {
            if (sender is T) raiseChangedEvent(null);
        }
        protected void rowStateChanged(object sender, RowStateChangedEventArgs e)
        {
            // Only a change to Deleted is acted on. The item is unsubscribed and removed, and
            // Remove then unsubscribes again with no effect and raises eChanged with null.
            if (sender is T)
                if (e.mNewRowState == DataRowState.Deleted)
                {
                    T lItem = sender as T;
                    if (lItem != null)
                    {
                        this.breakEvent(lItem);
                    }
                    this.Remove(sender as T);
                }
        }
        /// <summary>
        /// 集合变化事件
        /// </summary>
        /// <param name="pList"></param>
        private void raiseChangedEvent(IEnumerable<T> pList)
        {
            // No event is raised when nobody has subscribed.
            if (this.eChanged != null)
                eChanged(this, new DBListChangedEventArgs<T>(pList));
        }

        public EventList()
        {
        }
        /// <summary>
        /// 删除指定Index的元素
        /// </summary>
        /// <param name="pIndex"></param>
        public new void RemoveAt(int pIndex)
        {
            // An out-of-range index returns quietly instead of throwing, as List<T>.RemoveAt
            // would.
            if (pIndex < 0 || pIndex >= this.Count) return;
            // The item is fetched before removal so its handlers can be detached. A removed item
            // that stayed subscribed would keep raising this list's eChanged.
            T lItem = this[pIndex];
            if (lItem != null)
            {
                this.breakEvent(lItem);
            }
            base.RemoveAt(pIndex);
            raiseChangedEvent(null);
        }
        /// <summary>
        /// 删除指定元素
        /// </summary>
        /// <param name="pItem"></param>
        public new void Remove(T pItem)
        {
            // base.Remove removes only the first match, and eChanged is raised even when the item
            // was not in the list.
            if (pItem == null) return;
            if (pItem != null)
            {
                this.breakEvent(pItem);
            }
            base.Remove(pItem);
            this.raiseChangedEvent(null);
        }
        /// <summary>
        /// 删除符合条件的所有元素
        /// </summary>
        /// <param name="pMatch"></param>
        public new void RemoveAll(Predicate<T> pMatch)
        {
            // Matches are collected first so each can be unsubscribed before base.RemoveAll drops
            // them, which means the predicate runs twice per item.
            List<T> lList = this.FindAll(pMatch);
            foreach (T p in lList)
            {
                this.breakEvent(p);
            }
            base.RemoveAll(pMatch);
            raiseChangedEvent(null);
        }
        /// <summary>
        /// 删除列表的所有元素
        /// </summary>
        public void RemoveAll()
        {
            // Both this method and Clear detach every item, empty the list and raise a single
            // eChanged with null.
            foreach (T lItem in this)
            {
                this.breakEvent(lItem);
            }            
            base.Clear();
            raiseChangedEvent(null);
        }
        /// <summary>
        /// 清除列表
        /// </summary>
        public new void Clear()
        {
            this.RemoveAll();
        }

        ~EventList()
        {
            // The finalizer passes false, which only marks the list disposed and leaves
            // subscriptions as they are.
            Dispose(false);
        }
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }
        protected virtual void Dispose(bool pDisposing)
        {
            // 检查若执行了Dispose方法, 若有则忽略其调用
            if (_disposed) return;
            // Items are detached and the list cleared only on an explicit Dispose, and no eChanged
            // is raised. The flag is set in finally, so a second call returns at once even if
            // detaching threw.
            try
            {
                if (pDisposing)
                {
                    foreach (T lItem in this)
                    {
                        this.breakEvent(lItem);
                    }
                    base.Clear();
                }
            }
            finally
            {
                _disposed = true;
            }
        }
    }
    /// <summary>
    /// CBL的泛型对象事件参数
    /// </summary>
    /// <typeparam name="T"></typeparam>
    public class DBListChangedEventArgs<T> : EventArgs
        where T : class, new()
    {
        /// <summary>
        /// Null means several items may have changed. Otherwise the list holds only the affected
        /// items, or the whole list after Add.
        /// </summary>
        private IEnumerable<T> mChangedList;
        /// <summary>
        /// 变化的元素列表,为null时表示列表中多个对象变化
        /// </summary>
        public IEnumerable<T> ChangedList
        {
            get { return this.mChangedList; }
        }
        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pList"></param>
        public DBListChangedEventArgs(IEnumerable<T> pList)
        {
            this.mChangedList = pList;
        }
    }
    /// <summary>
    /// EventList行状态变化事件
    /// </summary>
    public class RowStateChangedEventArgs : EventArgs
    {
        /// <summary>
        /// EventList acts only when mNewRowState is Deleted.
        /// </summary>
        public DataRowState mOldRowState;
        public DataRowState mNewRowState;
        /// <summary>
        /// 带参数构造函数
        /// </summary>
        public RowStateChangedEventArgs(DataRowState pOldRowState, DataRowState pNewRowState)
        {
            this.mOldRowState = pOldRowState;
            this.mNewRowState = pNewRowState;
        }
    }
}
