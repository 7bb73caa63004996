/*
 * Base for data entities. The class keeps a DataRowState-style row state that raises an event on
 * each change through the setter, while the NotEvent variants write the field silently. An edit
 * session runs from beginEdit to endEdit or cancelEdit and is guarded by a per-instance Monitor
 * lock; endEdit advances Detached to Added or Unchanged to Modified. A shallow snapshot in
 * _OriginalData is taken by copyToOriginal and refreshed by commitChanged or setUnchanged.
 * Properties can be copied between entities by reflection, and Newtonsoft.Json handles the JSON
 * text.
 */
using System;
using System.ComponentModel;
using System.Runtime.Serialization;
using Lorvinix.DBProxy.DBArmor;
using Newtonsoft.Json;
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
	[JsonObject(MemberSerialization.OptIn)] // for json
	[DataContract] // for wcf channel
	[Serializable]
	public class EntityBase : EntityEventBase, IDisposable, ICloneable // 对象基类
	{
		#region 自动锁实现

		/// <summary>
		/// mLock and mSyncRoot both create this object lazily and return it, so they share one
		/// lock. Dispose nulls it, and the next access creates a new one.
		/// </summary>
		private object _Lock;

		#endregion 自动锁实现
		#region 继承菜单 七个基础属性及子对象管理功能

		
		
		private bool _InEditMode;
		/// <summary>
		/// Records that beginEdit itself entered the monitor, so endEdit and cancelEdit call
		/// Monitor.Exit only in that case.
		/// </summary>
		private bool _InLock;

		private bool _disposed;

		[Browsable(false)]
		[EntityInternalInfo]
		public EntityBase _OriginalData { get; set; }

		[Browsable(false)]
		[EntityInternalInfo]
		[Obsolete("请使用mLock属性")]
		public Object mSyncRoot
		{
			get
			{
				if (_Lock == null)
				{
					_Lock = new object();
				}
				return _Lock;
			}
		}


		[Browsable(false)]
		public virtual Guid mGID { get; set; }

		/// <summary>
		/// A new entity starts Detached until a set or auto method moves it.
		/// </summary>
		private DataRowState _rowState = DataRowState.Detached;
		/// <summary>
		/// Only the mRowState setter updates this; the NotEvent methods leave it as it was.
		/// </summary>
		private DataRowState _OldRowState = DataRowState.Detached;

		public EntityBase()
		{
		}
		/// <summary>
		/// With pInit true the entity gets a new Guid; otherwise mGID stays Guid.Empty.
		/// </summary>
		public EntityBase(bool pInit):this()
		{
			if (pInit)
			{
				mGID = Guid.NewGuid();
			}
		}
		/// <summary>
		/// 用于在系统查询中自动计算的属性
		/// </summary>
		[Browsable(false)]
		[EntityInternalInfo]
		public virtual int mRowIndex { get; set; }
		[Browsable(false)]
		[EntityInternalInfo]
		public virtual int mRowCount { get; set; }

		//确定行不能存储，当存储数据时，行概念被淡化，只用数组概念
		[Browsable(false)]
		[EntityInternalInfo]
		public DataRowState mRowState
		{
			get
			{
				return _rowState;
			}
			set
			{
				// Assigning the state the entity already has changes nothing and raises no event.
				if (_rowState != value)
				{
					_OldRowState = _rowState;
					_rowState = value;
					if (_OldRowState != _rowState)
					{
						raiseRowStateChangedEvent(_OldRowState, mRowState);
					}
				}
			}
		}
		/// <summary>
		/// The default pForce true marks Modified even from Detached or Added. With false, Detached
		/// and Added are kept, so a row that is still new is not turned into an update.
		/// </summary>
		public void setUpdate(Boolean pForce= true)
		{
			if(pForce)
			{
				mRowState = DataRowState.Modified;
			}
			else
			{
                if (mRowState != DataRowState.Detached && mRowState != DataRowState.Added)
				{
					mRowState = DataRowState.Modified;
				}
			}
		}
		/// <summary>
		/// 不产生事件的置Update
		/// </summary>
		/// <param name="pForce"></param>
		public void setUpdateNotEvent(Boolean pForce = false)
		{
			if (pForce)
			{
				_rowState = DataRowState.Modified;
			}
			else
			{
                if (mRowState != DataRowState.Detached && mRowState != DataRowState.Added)
				{
					_rowState = DataRowState.Modified;
				}
			}
		}

		/// <summary>
		/// Without force, only Detached and Deleted become Added (Added stays); Unchanged and
		/// Modified rows keep their state.
		/// </summary>
		public void setInsert(Boolean pForce)
		{
			if (pForce)
			{
				mRowState = DataRowState.Added;
			}
			else 
			{
				if (mRowState != DataRowState.Modified && mRowState != DataRowState.Unchanged)
				{
					mRowState = DataRowState.Added;
				}
			}
		}

		public void setInsertNotEvent(Boolean pForce=true)
		{
			if (pForce)
			{
				_rowState = DataRowState.Added;
			}
			else 
			{
				if (mRowState != DataRowState.Modified && mRowState != DataRowState.Unchanged)
				{
					_rowState = DataRowState.Added;
				}
			}
		}

		/// <summary>
		/// Unchanged or Modified go to Deleted, and Added goes straight to Detached; Detached and
		/// Deleted stay as they are.
		/// </summary>
		public void setDelete()
		{
			if (mRowState == DataRowState.Unchanged || mRowState == DataRowState.Modified)
			{
				mRowState = DataRowState.Deleted;
			}
			else 
			{
				if (mRowState == DataRowState.Added)
				{
					mRowState = DataRowState.Detached;
				}
			}
		}
		internal void setDeleteNotEvent()
		{
			if (mRowState == DataRowState.Unchanged || mRowState == DataRowState.Modified)
			{
				_rowState = DataRowState.Deleted;
			}
			else 
			{
				if (mRowState == DataRowState.Added)
				{
					_rowState = DataRowState.Detached;
				}
			}
		}

		[Obsolete("please use autoChangeRowStateInEdit function")]
		public void autoSetChangedInEdit()
		{
			autoChangeRowStateInEdit();
		}
		/// <summary>
		/// Acts only between beginEdit and endEdit: Detached becomes Added and Unchanged becomes
		/// Modified, while Added, Modified and Deleted are kept.
		/// </summary>
		public void autoChangeRowStateInEdit()
		{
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
		[Obsolete("please use autoChangeRowState function")]
		public void autoSetChanged()
		{
			autoChangeRowState();
		}
		public void autoChangeRowState()
		{
			if (mRowState == DataRowState.Detached)
			{
				mRowState = DataRowState.Added;
			}
			else 
			{ 
				if (mRowState == DataRowState.Unchanged)
				{
					mRowState = DataRowState.Modified;
				}
			}
		}
		public void setDetached()
		{ 
			mRowState = DataRowState.Detached;
		}
		public void setUnchanged()
		{
				mRowState = DataRowState.Unchanged;
		}
		/// <summary>
		/// 如果总希望日期及数组，可以将没有设置为Changed->Unchanged,
		/// 这点与DataRow有点区分
		/// 如果强制为Changed->Unchanged，则result.mRowState.autoSetChanged();
		/// ***该功能被淡化。对于实体类来讲，取消编辑，或保存数据时，就自动变为Unchanged了
		/// </summary>
		/// <param name="pForce"></param>
		[Obsolete("请使用setUnchanged（），rollbackChanged（）或commitChanged")]
		public void setUnchanged(Boolean pForce = true)
		{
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
		/// 强制置入Unchanged
		/// </summary>
		/// <param name="pSyncOriginal"></param>
		/// <param name="pForce"></param>
		public void setUnchanged(Boolean pSyncOriginal,Boolean pForce= true)
		{
			if (pSyncOriginal)
			{
				_OriginalData = null;
				this.copyToOriginal();
			}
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
		/// 取消修改的内容
		/// </summary>
		public void rollbackChanged()
		{
			if (mRowState == DataRowState.Modified)
			{
				mRowState = DataRowState.Unchanged;
			}
			else if(mRowState==DataRowState.Added)
			{
				mRowState = DataRowState.Detached;
			}
			else if (mRowState == DataRowState.Deleted)
			{
				mRowState = DataRowState.Unchanged;
			}
		}
		/// <summary>
		/// pSyncOriginal:是否将自身状态转到Original标准复制到OriginalDate中去。处于MVC需要过程的主端,
		/// 通过这个复制，可以将自身状态复制为后台数据库的初始状态，以后的自我改变都需要跟Original进行比对，以确定后台
		/// 的加入，修改与删除。
		/// 如果Entity数据源是服务器。此功能忽略
		/// 不经过数据库访问需要执行此功能
		/// </summary>
		/// <param name="pSyncOriginal"></param>
		public void commitChanged(Boolean pSyncOriginal)
		{
			if (mRowState == DataRowState.Modified)
			{
				mRowState = DataRowState.Unchanged;
			}
			else if(mRowState==DataRowState.Added)
			{
				mRowState = DataRowState.Unchanged;
			}
			else if (mRowState == DataRowState.Deleted)
			{
				mRowState = DataRowState.Detached;
			}
			if (pSyncOriginal)
			{
				// copyToOriginal only takes a snapshot when none exists yet, so the old one is
				// dropped first.
				_OriginalData = null;
				copyToOriginal();
			}

		}
		[Browsable(false)]
		public Boolean submitRequird
		{
			get
			{
				return (mRowState==DataRowState.Added||mRowState==DataRowState.Modified);
			}
		}
		#endregion
		#region 继承菜单 八个编辑功能
		[Browsable(false)]
		public object mLock
		{
			get
			{
				if (_Lock == null)
				{
					this._Lock = new object();
				}
				return this._Lock;
			}
		}

		[Obsolete("pLock标记已被取消，请使用不带pLock标记的方法")]
		public  virtual void beginEdit(Boolean pLock)
		{
			beginEdit();
		}

		/// <summary>
		/// The event fires before the flag and lock are set, so handlers still see mInEditMode
		/// false. IsEntered keeps a nested beginEdit on the same thread from entering twice, so one
		/// endEdit releases the lock. Another thread blocks here until that release.
		/// </summary>
		public virtual void beginEdit()
		{
			raiseBeginEditEvent(this, EventArgs.Empty); //先通知编辑开始
			this._InEditMode = true;
			if (!System.Threading.Monitor.IsEntered(mLock))
			{
				System.Threading.Monitor.Enter(mLock);
				_InLock = true;
			}
		}

		/// <summary>
		/// endEdit must run on the thread that called beginEdit, since Monitor.Exit throws
		/// SynchronizationLockException otherwise. The state change comes before _InEditMode is
		/// cleared because autoChangeRowStateInEdit does nothing outside edit mode.
		/// </summary>
		public virtual void endEdit(Boolean pAutoSetChanged=true)
		{
			if (this._InLock)
			{
				this._InLock = false;
				System.Threading.Monitor.Exit(mLock);
			}
			if (pAutoSetChanged)
			{
				this.autoChangeRowStateInEdit();
			}
			this._InEditMode = false;
			raiseEndEditEvent(this, EventArgs.Empty);
			raiseValueChangedEvent();
		}
		
		public virtual void cancelEdit()
		{
			// The row state and property values are left untouched.
			if (_InLock)
			{
				this._InLock = false;
				System.Threading.Monitor.Exit(mLock);
			}
			this._InEditMode = false;
			raiseEndEditEvent(this, EventArgs.Empty);  //不召发ValueChanged事件，因为值并没有被用户修改
		}
		[Browsable(false)]
		public Boolean mInEditMode
		{
			get
			{
				return this._InEditMode;
			}
		}
		#endregion
		#region 继承菜单 一套基于反射功能的复本功能
		
		/// <summary>
		/// Copies each public read-write, non-indexed property of pType from this entity to
		/// pTarget; reference values are shared, not cloned. Both objects must be instances of
		/// pType for the reflection calls. With the defaults, mGID is copied but mRowState,
		/// mRowIndex and _OriginalData are skipped, since they carry EntityInternalInfo. A null
		/// pType copies nothing.
		/// </summary>
		public virtual void copyTo(EntityBase pTarget, Type pType, Boolean pOnlyDBField=false,
			Boolean pIncludeRowInternalInfo=false)
		{
			if (pType == null)
			{
				return;
			}
			foreach(System.Reflection.PropertyInfo elePropertyInfo in pType.GetProperties())
			{
				if (elePropertyInfo.CanRead && elePropertyInfo.CanWrite) //保证属性具有读写权限
				{
				    if (elePropertyInfo.GetIndexParameters()== null  || elePropertyInfo.GetIndexParameters().Length == 0) //保证是单值，而不是数组普通属性
				    {
				        if ((pOnlyDBField == true && elePropertyInfo.IsDefined(typeof(DBFieldAttribute), true)) || pOnlyDBField == false)//全部内容，或只是职入包含DBfield的属性
				        {
				                if (pIncludeRowInternalInfo == false && elePropertyInfo.IsDefined(typeof(EntityInternalInfoAttribute), true))
				                {
				                }
				                else //最后可以操作的条件，不要数据行内部数据
				                {
				                    elePropertyInfo.SetValue(pTarget, elePropertyInfo.GetValue(this, null) , null);
				                }
				        } 
				    } 
				}
			}
		}
		public virtual void copyToOriginal()
		{
			if (_OriginalData == null)
			{
				// The clone is shallow: reference-type properties and _Lock, if it already exists,
				// are shared with the live entity.
				_OriginalData = this.MemberwiseClone() as EntityBase;
			}
		}
		#endregion
		#region 继承菜单 IDisposeable,ICloneable 增加到基类中
		public object Clone()
		{
			// A shallow copy that shares _Lock and _OriginalData with this entity and copies its
			// row state.
			return this.MemberwiseClone();
		}
		// 使用终结器，保证自身被销毁。
		~EntityBase()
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
                #region 自动锁实现
                // Only the lock reference is dropped here; mLock creates a fresh object on its
                // next use.
                _Lock = null;
                #endregion
				// 调用本身的处理过程
			}
			finally
			{
				// 标记已经被处理
				_disposed = true;
			}
		}
		#endregion

		#region Json时间处理,Json(可能WebApi,wcf的JSON使用)
    
		/// <summary>
		/// 将对像序列化为json字串
		/// </summary>
		/// <returns></returns>
		public virtual String serializeJSON()
		{
			// With MemberSerialization.OptIn only members that opt in are written, and none of the
			// members declared in this class do.
			return JsonConvert.SerializeObject(this);
		}
		/// <summary>
		/// 将对像序列化为json字串。new必须定义，不定义new，则不能创建反射对像
		/// </summary>
		/// <typeparam name="T">必须为带New的泛型类型</typeparam>
		/// <param name="pObject">将对像实例化为Json字串</param>
		/// <returns></returns>
		public virtual String serializeJSON<T>(T pObject) where T : new()
		{
			// Serializes pObject, not this entity.
			return JsonConvert.SerializeObject(pObject);
		}
		/// <summary>
		/// 将JSON字串序列化为对像
		/// </summary>
		/// <param name="pContent"></param>
		/// <returns></returns>
		public virtual Object deserializeJSON(String pContent)
		{
			if (String.IsNullOrEmpty(pContent))
			{
				// For null or empty text the instance itself is returned. Otherwise a new object
				// of the runtime type is built, and this one is left unchanged.
				return this;
			}
			return JsonConvert.DeserializeObject(pContent,this.GetType());
		}
		public virtual T deserializeJSON<T>(String pContent) where T :new()
		{
			if (String.IsNullOrEmpty(pContent))
			{
				// For null or empty text a fresh T is returned instead of null.
				return new T();
			}
			return JsonConvert.DeserializeObject<T>(pContent);
		}
		#endregion
	}
}
