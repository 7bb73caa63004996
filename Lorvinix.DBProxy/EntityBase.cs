/*
 * Gives entities in-memory DataRow-style bookkeeping: a DataRowState, a snapshot of original
 * values and an edit-mode flag. Assigning mRowState raises a row-state event, while the NotEvent
 * variants write the backing field directly and stay silent. beginEdit and endEdit bracket edits,
 * and endEdit promotes the state (Detached to Added, Unchanged to Modified) before raising its
 * events. commitChanged and setUnchanged can refresh _OriginalData with a shallow MemberwiseClone.
 * The class also copies properties by reflection, lazily creates a lock object and wraps
 * Newtonsoft.Json, whose opt-in mode serializes only members marked for it.
 */
using System;
using Newtonsoft.Json;
using System.Runtime.Serialization;
using System.Data;
using System.Reflection;
using System.ComponentModel;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 实体类基类
    /// </summary>
    [Serializable]
    [DataContract]
    [JsonObject(MemberSerialization.OptIn)]
    public class EntityBase : EntityEventBase, IDisposable, ICloneable
    {
        /// <summary>
        /// The default key is the text of mGID; subclasses may override it to expose their own key.
        /// </summary>
        public virtual string getKey() { return mGID.ToString(); }
        public virtual string getText() { return ToString(); }

        #region 私有变量

        /// <summary>
        /// 初始数据
        /// </summary>
        [NonSerialized]
        private EntityBase __OriginalData;

        /// <summary>
        /// 线程锁对像
        /// </summary>
        [NonSerialized]
        private object _Lock = null;

        /// <summary>
        /// 是否处于编辑状态
        /// </summary>
        private bool _InEditMode = false;

        /// <summary>
        /// 是否处于编辑锁定状态
        /// </summary>
        private bool _InLock = false;

        #endregion 私有变量

        #region 属性

        /// <summary>
        /// 原始数据
        /// </summary>
        [Browsable(false)]
        [EntityInternalInfo]
        public EntityBase _OriginalData
        {
            get { return __OriginalData; }
            set { __OriginalData = value; }
        }

        /// <summary>
        /// 线程锁
        /// </summary>
        [Browsable(false)]
        [EntityInternalInfo]
        [Obsolete("请使用mLock属性")]
        public object mSyncRoot
        {
            get
            {
                // Lazily creates the same _Lock object that mLock returns, so both properties hand
                // out one shared lock.
                if (_Lock == null)
                {
                    _Lock = new object();
                }
                return _Lock;
            }
        }

        /// <summary>
        /// 全局ID
        /// </summary>
        [Browsable(false)]
        public virtual Guid mGID { get; set; }

        #endregion 属性

        /// <summary>
        /// Leaves mGID at default(Guid); only the overload below called with true assigns a fresh
        /// Guid.
        /// </summary>
        public EntityBase() { }

        public EntityBase(bool pInit) : this()
        {
            if (pInit)
            {
                mGID = Guid.NewGuid();
            }
        }

        #region DataRow 模拟

        /// <summary>
        /// 当前布局序号(仅在内存中有效，未保存至数据库)
        /// </summary>
        [Browsable(false)]
        [EntityInternalInfo]
        public virtual int mRowIndex { get; set; }

        /// <summary>
        /// 当前布局数量(仅在内存中有效，未保存至数据库)
        /// </summary>
        [Browsable(false)]
        [EntityInternalInfo]
        public virtual int mRowCount { get; set; }

        /// <summary>
        /// 数据项行状态
        /// </summary>
        [NonSerialized]
        private DataRowState _rowState = DataRowState.Detached;

        /// <summary>
        /// 数据项行状态
        /// </summary>
        [Browsable(false)]
        [EntityInternalInfo]
        public DataRowState mRowState
        {
            set
            {
                // Only a real change records the previous state in _OldRowState and raises the
                // row-state event; assigning the current value does nothing.
                if (!_rowState.Equals(value))
                {
                    _OldRowState = _rowState;
                    _rowState = value;
                    if (!_OldRowState.Equals(_rowState))
                        raiseRowStateChangedEvent(_OldRowState, mRowState);
                }
            }
            get { return _rowState; }
        }

        /// <summary>
        /// 旧的数据项行状态
        /// </summary>
        [NonSerialized]
        private DataRowState _OldRowState = DataRowState.Detached;

        /// <summary>
        /// <para>设置行状态为更新状态</para>
        /// <para>如果pForce为true，则强制进行更新，否则当行状态为Detached或Added时不执行操作，比如插入的行仍为Insert</para>
        /// </summary>
        /// <param name="pForce">强制</param>
        public void setUpdate(bool pForce = true)
        {
            // pForce defaults to true here; with false an Added or Detached row keeps its state,
            // so a new row is still inserted rather than updated.
            if (pForce)
            {
                mRowState = DataRowState.Modified;
            }
            else if (mRowState != DataRowState.Added && !mRowState.Equals(DataRowState.Detached))
            {
                mRowState = DataRowState.Modified;
            }
        }

        /// <summary>
        /// <para>设置行状态为更新状态，但不触发事件</para>
        /// <para>如果pForce为true，则强制进行更新，否则当行状态为Detached或Added时不执行操作，比如插入的行仍为Insert</para>
        /// </summary>
        /// <param name="pForce">强制</param>
        public void setUpdateNotEvent(bool pForce = false)
        {
            // Writes _rowState directly, so no event fires and _OldRowState is not updated; note
            // that pForce defaults to false, unlike setUpdate.
            if (pForce)
            {
                _rowState = DataRowState.Modified;
            }
            else if (mRowState != DataRowState.Added && !mRowState.Equals(DataRowState.Detached))
            {
                _rowState = DataRowState.Modified;
            }
        }

        /// <summary>
        /// <para>设置行状态为插入状态</para>
        /// <para>如果pForce为true，则强制进行插入，否则当行状态为Modified或Unchanged时不执行操作，比如更新的行仍为Update</para>
        /// </summary>
        /// <param name="pForce">强制</param>
        public void setInsert(bool pForce)
        {
            // Without force, only Detached, Added or Deleted rows become Added; Modified and
            // Unchanged rows keep their state.
            if (pForce)
            {
                mRowState = DataRowState.Added;
            }
            else if (mRowState != DataRowState.Modified && !mRowState.Equals(DataRowState.Unchanged))
            {
                mRowState = DataRowState.Added;
            }
        }

        /// <summary>
        /// <para>设置行状态为插入状态，但不触发事件</para>
        /// <para>如果pForce为true，则强制进行插入，否则当行状态为Modified或Unchanged时不执行操作，比如更新的行仍为Update</para>
        /// </summary>
        /// <param name="pForce">强制</param>
        public void setInsertNotEvent(bool pForce = true)
        {
            if (pForce)
            {
                _rowState = DataRowState.Added;
            }
            else if (mRowState != DataRowState.Modified && !mRowState.Equals(DataRowState.Unchanged))
            {
                _rowState = DataRowState.Added;
            }
        }

        /// <summary>
        /// 设置行状态为删除状态
        /// </summary>
        public void setDelete()
        {
            // A saved row (Unchanged or Modified) becomes Deleted, while an Added row that was
            // never saved simply becomes Detached; Detached and Deleted rows stay as they are.
            if (mRowState == DataRowState.Unchanged || mRowState == DataRowState.Modified)
            {
                mRowState = DataRowState.Deleted;
            }
            else if (mRowState == DataRowState.Added)
            {
                mRowState = DataRowState.Detached;
            }
        }

        /// <summary>
        /// 设置行状态为删除状态，但不触发事件
        /// </summary>
        internal void setDeleteNotEvent()
        {
            // Same transitions as setDelete, but the backing field is written directly so no event
            // fires.
            if (mRowState == DataRowState.Unchanged || mRowState == DataRowState.Modified)
            {
                _rowState = DataRowState.Deleted;
            }
            else if (mRowState == DataRowState.Added)
            {
                _rowState = DataRowState.Detached;
            }
        }

        /// <summary>
        /// 标记状态设置
        /// </summary>
        [Obsolete("please use autoChangeRowStateInEdit function")]
        public void autoSetChangedInEdit()
        {
            autoChangeRowStateInEdit();
        }

        /// <summary>
        /// 标记状态设置
        /// 保证在编辑状态下对实体进行重新标志
        /// </summary>
        public void autoChangeRowStateInEdit()
        {
            // Acts only between beginEdit and endEdit; outside edit mode the state is left
            // unchanged.
            if (_InEditMode)
            {
                if (mRowState == DataRowState.Detached)
                {
                    mRowState = DataRowState.Added;
                }
                else if (mRowState == DataRowState.Unchanged)
                {
                    mRowState = DataRowState.Modified;
                }
            }
        }

        /// <summary>
        /// 标记状态设置
        /// 保证非Detached 就不会变成Detached以免丢失状态
        /// Unchanged可以设为Modified,其余状态保持不变
        /// </summary>
        [Obsolete("please use autoChangeRowState function")]
        public void autoSetChanged()
        {
            autoChangeRowState();
        }

        /// <summary>
        /// 标记状态设置
        /// 保证非Detached 就不会变成Detached以免丢失状态
        /// Unchanged可以设为Modified,其余状态保持不变
        /// </summary>
        public void autoChangeRowState()
        {
            // Same promotion as the edit-mode version, but without requiring edit mode; Added,
            // Modified and Deleted are left alone.
            if (mRowState == DataRowState.Detached)
            {
                mRowState = DataRowState.Added;
            }
            else if (mRowState == DataRowState.Unchanged)
            {
                mRowState = DataRowState.Modified;
            }
        }

        /// <summary>
        /// 标记脱离
        /// </summary>
        public void setDetached()
        {
            // Assigns through mRowState, so an event fires if the state actually changes.
            mRowState = DataRowState.Detached;
        }

        /// <summary>
        /// 标记没有修改过
        /// </summary>
        public void setUnchanged()
        {
            mRowState = DataRowState.Unchanged;
        }

        /// <summary>
        /// 标记没有修改过
        /// </summary>
        /// <param name="pForce">是否无条件标记为没有修改过(true为无条件,false为根据规则)</param>
        [Obsolete("请使用setUnchanged（），rollbackChanged（）或commitChanged")]
        public void setUnchanged(bool pForce = true)
        {
            // A call to setUnchanged() with no arguments binds to the parameterless overload,
            // because C# prefers the candidate with no omitted optional parameters.
            if (pForce)
            {
                setUnchanged();
            }
            else
            {
                rollbackChanged();
            }
        }

        /// <summary>
        /// 标记没有修改过
        /// </summary>
        /// <param name="pSyncOriginal">是否同步_OriginalData为当前数据</param>
        /// <param name="pForce">是否无条件标记为没有修改过(true为无条件,false为根据规则)</param>
        public void setUnchanged(bool pSyncOriginal, bool pForce = true)
        {
            if (pSyncOriginal)
            {
                // The copy is made before the state changes; copyToOriginal only fills an empty
                // snapshot, so the old one is dropped first.
                _OriginalData = null;
                copyToOriginal();
            }
            // Without force, the rollback rules decide the state instead of setting Unchanged
            // directly.
            if (pForce)
            {
                mRowState = DataRowState.Unchanged;
            }
            else
            {
                rollbackChanged();
            }
        }

        /// <summary>
        /// 回滚修改的状态
        /// </summary>
        public void rollbackChanged()
        {
            // Reverses pending marks: Modified and Deleted go back to Unchanged, Added goes to
            // Detached, and Unchanged or Detached rows are untouched.
            if (mRowState == DataRowState.Modified)
            {
                mRowState = DataRowState.Unchanged;
            }
            else if (mRowState == DataRowState.Added)
            {
                mRowState = DataRowState.Detached; //新增和删除的要脱离
            }
            else if (mRowState == DataRowState.Deleted)
            {
                mRowState = DataRowState.Unchanged;
            }
        }

        /// <summary>
        /// 提交修改的状态
        /// </summary>
        /// <param name="pSyncOriginal">是否同步_OriginalData为当前数据</param>
        public void commitChanged(bool pSyncOriginal)
        {
            // Accepts pending marks: Modified and Added become Unchanged, Deleted becomes
            // Detached; the snapshot is refreshed afterwards, when requested.
            if (mRowState == DataRowState.Modified)
            {
                mRowState = DataRowState.Unchanged;
            }
            else if (mRowState == DataRowState.Added)
            {
                mRowState = DataRowState.Unchanged;
            }
            else if (mRowState == DataRowState.Deleted)
            {
                mRowState = DataRowState.Detached; //新增和删除的要脱离
            }
            if (pSyncOriginal)
            {
                _OriginalData = null;
                copyToOriginal();
            }
        }

        /// <summary>
        /// 是否需要保存
        /// </summary>
        [Browsable(false)]
        public bool submitRequird
        {
            get
            {
                // True only for Added and Modified; Deleted rows are not reported here.
                return (mRowState == DataRowState.Added || mRowState == DataRowState.Modified);
            }
        }

        #endregion DataRow 模拟

        #region 线程锁和编辑锁模拟

        /// <summary>
        /// 线程锁
        /// </summary>
        [Browsable(false)]
        public object mLock
        {
            get
            {
                // Created on first access; Dispose sets it to null, so a later access creates a
                // new object.
                if (_Lock == null)
                {
                    _Lock = new object();
                }
                return _Lock;
            }
        }

        /// <summary>
        /// 编辑锁
        /// </summary>
        [Obsolete("pLock标记已被取消，请使用不带pLock标记的方法")]
        public virtual void beginEdit(bool pLock)
        {
            beginEdit();
        }

        /// <summary>
        /// 起始编辑
        /// </summary>
        public virtual void beginEdit()
        {
            // The begin-edit event is raised before the flags are set, so handlers still see
            // mInEditMode as false.
            raiseBeginEditEvent(this, EventArgs.Empty);
            _InEditMode = true;
            _InLock = true;
        }

        /// <summary>
        /// 结束编辑
        /// </summary>
        /// <param name="pAutoSetChanged">在编辑状态下是否执行标修改状态(当RowState为Detached时变成Added,为Unchange时变成Modified)</param>
        public virtual void endEdit(bool pAutoSetChanged = true)
        {
            // The state is promoted before _InEditMode is cleared, because
            // autoChangeRowStateInEdit acts only while edit mode is on.
            if (_InLock)
            {
                _InLock = false;
            }
            if (pAutoSetChanged)
            {
                autoChangeRowStateInEdit();
            }
            _InEditMode = false;
            raiseEndEditEvent(this, EventArgs.Empty);
            //触发修改事件
            raiseValueChangedEvent();
        }

        /// <summary>
        /// 取消编辑
        /// </summary>
        /// <param name="pRaiseEndEditEeent">是否触发EndEdit事件</param>
        public virtual void cancelEdit(bool pRaiseEndEditEeent = false)
        {
            // Leaves both the row state and the property values as they are; only the flags are
            // reset, and the end-edit event is raised only on request.
            if (_InLock)
            {
                _InLock = false;
            }
            _InEditMode = false;
            if (pRaiseEndEditEeent)
            {
                raiseEndEditEvent(this, EventArgs.Empty);
            }
        }

        /// <summary>
        /// 是否处于编辑状态
        /// </summary>
        [Browsable(false)]
        public bool mInEditMode
        {
            get { return _InEditMode; }
        }

        #endregion 线程锁和编辑锁模拟

        #region 复制操作

        /// <summary>
        /// 拷贝自身
        /// </summary>
        /// <param name="pTarget">目标对像</param>
        /// <param name="pType">实体所属类型(默认为当前entity的类型)</param>
        /// <param name="pOnlyDBField">是否仅拷贝DBFieldAttribute设置过的属性</param>
        /// <param name="pIncludeRowInternalInfo">是否包含__RowState等内部保留属性</param>
        public virtual void copyTo(EntityBase pTarget, Type pType, bool pOnlyDBField = false, bool pIncludeRowInternalInfo = false)
        {
            // A null type copies nothing; otherwise each readable and writable public property of
            // pType is copied, and pTarget must be an instance of pType or SetValue throws.
            if (pType == null)
            {
                return;
            }
            //以反射了Entity的所有属性且可读可写的进行复制
            PropertyInfo[] lPropertyInfo = pType.GetProperties();
            foreach (PropertyInfo lItem in lPropertyInfo)
            {
                if (lItem.CanRead && lItem.CanWrite)
                {
                    // Indexed properties are skipped, since they cannot be read without index
                    // arguments.
                    if (lItem.GetIndexParameters() != null && lItem.GetIndexParameters().Length > 0)
                    {
                        continue;
                    }
                    if (pOnlyDBField && !lItem.IsDefined(typeof(DBFieldAttribute), true))
                    {
                        continue;
                    }
                    // By default properties marked EntityInternalInfo, such as mRowState and
                    // mRowIndex, are not copied.
                    if (!pIncludeRowInternalInfo && lItem.IsDefined(typeof(EntityInternalInfoAttribute), true))
                    {
                        continue;
                    }
                    // A shallow copy: reference-type values are shared between this entity and
                    // pTarget.
                    lItem.SetValue(pTarget, lItem.GetValue(this, null), null);
                }
            }
        }

        /// <summary>
        /// 拷贝初始数据
        /// </summary>
        public virtual void copyToOriginal()
        {
            // Fills the snapshot only when it is empty, so the snapshot's own _OriginalData field
            // is null; callers that want a refresh clear it first.
            if (_OriginalData == null)
            {
                _OriginalData = MemberwiseClone() as EntityBase;
            }
        }

        /// <summary>
        /// 克隆一个当前实体
        /// </summary>
        public virtual object Clone()
        {
            // A shallow copy that shares references, including _Lock and _OriginalData, with this
            // instance.
            return MemberwiseClone();
        }

        #endregion 复制操作

        #region IDisposable 成员

        private bool _disposed = false;

        /// <summary>
        /// 析构函数
        /// </summary>
        ~EntityBase()
        {
            // Finalizer path: passes false, so only the non-managed branch of Dispose(bool) runs.
            Dispose(false);
        }

        /// <summary>
        /// 释放对像方法
        /// </summary>
        /// <remarks>
        /// 释放非托管代码资源
        /// </remarks>
        public void Dispose()
        {
            Dispose(true);
            GC.SuppressFinalize(this);
        }

        /// <summary>
        /// 释放对像方法
        /// </summary>
        /// <param name="pDisposing">是否释放对像</param>
        /// <remarks>
        /// 如果为True，则释放对像
        /// 否则仅释放非托管代码资源和跟踪
        /// </remarks>
        protected virtual void Dispose(bool pDisposing)
        {
            // The _disposed flag makes repeated calls no-ops; the only work done is dropping the
            // lock object.
            if (!_disposed)
            {
                try
                {
                    if (pDisposing)
                    {
                    }
                    _Lock = null;
                }
                finally
                {
                    _disposed = true;
                }
            }
        }

        #endregion IDisposable 成员

        #region JSON转换

        /// <summary>
        /// 将当前实体序列化为Json字符串
        /// </summary>
        /// <returns>Json字符串</returns>
        public virtual string serializeJSON()
        {
            // Because of the OptIn attribute, Json.NET serializes only members marked with
            // JsonProperty or DataMember.
            return JsonConvert.SerializeObject(this);
        }

        /// <summary>
        /// 将实体序列化为Json字符串
        /// </summary>
        /// <returns>Json字符串</returns>
        public virtual string serializeJSON<T>(T pObject) where T : new()
        {
            // The method's T is unrelated to this entity; any object with a parameterless
            // constructor is serialized.
            return JsonConvert.SerializeObject(pObject);
        }

        /// <summary>
        /// 将Json字符串反序列化为实体
        /// </summary>
        /// <param name="pContent">Json字符串</param>
        public virtual object deserializeJSON(string pContent)
        {
            if (string.IsNullOrEmpty(pContent))
            {
                // Empty or null input returns this instance unchanged rather than a new object;
                // otherwise the runtime type of this entity is used as the target type.
                return this;
            }
            else
            {
                return JsonConvert.DeserializeObject(pContent, this.GetType());
            }
        }

        /// <summary>
        /// 将Json字符串反序列化为实体
        /// </summary>
        /// <param name="pContent">Json字符串</param>
        public virtual T deserializeJSON<T>(string pContent) where T : new()
        {
            if (string.IsNullOrEmpty(pContent))
            {
                // Empty or null input yields a new default T rather than null.
                return new T();
            }
            else
            {
                return JsonConvert.DeserializeObject<T>(pContent);
            }
        }

        #endregion JSON转换
    }
}
