/*
 * Holds an entity's extension object in two forms: a cached object in _innerExtend and its JSON
 * text in _InnerExtendString. Readers call getInnerExtendObject<T>. It returns the cached object
 * when that object is a T; otherwise it rebuilds the object from the JSON, or uses new T() when
 * the text is empty. After editing the object, callers must run a submit, reset or update method
 * so the JSON, the type name and the row state catch up. Until then the text still holds the
 * earlier content.
 */
using Newtonsoft.Json;
using System;
using System.ComponentModel;
using System.Runtime.Serialization;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 扩展字段处理及内扩展更名ExtendObject属性处理
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract]
    public class EntityMultiExtendAbleBase : EntityOuterExtendAbleBase
    {
        protected string _InnerExtendString;
        protected object _innerExtend;

        /// <summary>
        /// 记录扩展对象类型编辑完需要更新该字段内容，以便框架对其进行序列化和反序列操作
        /// </summary>
        [DisplayName("Internal extension object type identification")]
        [Category("Extended data")]
        [Browsable(false)]
        public virtual string mInnerExtendObjectType { get; set; }

        /// <summary>
        /// 内扩展字段
        /// </summary>
        [DisplayName("Internal extension field")]
        [Category("Extended data")]
        [Browsable(false)]
        public virtual string mInnerExtendString
        {
            get { return this._InnerExtendString; }
            set
            {
                // Changing the text drops the cached object, so the next read deserializes the new
                // JSON. Assigning identical text keeps any unsubmitted edits in the cache.
                if (this._InnerExtendString != value)
                {
                    this._innerExtend = null;
                }
                this._InnerExtendString = value;
            }
        }

        /// <summary>
        /// 重置内扩展对象
        /// 通常在myInnerExtend为空或内容不匹配时调用
        /// </summary>
        public void resetInnerExtendObject<T>() where T : class, new()
        {
            //为了保证内容的匹配
            this.buildInnerExtendObject<T>();
            // The rebuilt object is serialized back into the text before the row-state step runs.
            this.updateInnerExtendObjectInfo<T>();
            //根据状态调整行状态
            base.autoChangeRowState();
        }

        /// <summary>
        /// 获取extendObject对象
        /// </summary>
        public T getInnerExtendObject<T>() where T : class, new()
        {
            T result = default(T);
            if (this._innerExtend == null)
            {
                result = this.getInnerExtendObjectSecond<T>();
            }
            else
            {
                // If the cached object is of another type, it is replaced by one built from the
                // JSON text.
                result = this._innerExtend as T;
                if (result == null)
                {
                    result = this.getInnerExtendObjectSecond<T>();
                }
            }
            // The result is cached, so later calls return the same instance, and edits to it last
            // until they are submitted.
            this._innerExtend = result;
            return result;
        }

        /// <summary>
        /// 重建extendObject对象
        /// </summary>
        public void buildInnerExtendObject<T>() where T : class, new()
        {
            // Uses the same lookup as getInnerExtendObject but only fills the cache.
            T result = default(T);
            if (this._innerExtend == null)
            {
                result = this.getInnerExtendObjectSecond<T>();
            }
            else
            {
                result = this._innerExtend as T;
                if (result == null)
                {
                    result = this.getInnerExtendObjectSecond<T>();
                }
            }
            this._innerExtend = result;
        }

        /// <summary>
        /// 从内扩展字段获取extendObject对象
        /// </summary>
        private T getInnerExtendObjectSecond<T>() where T : class, new()
        {
            T data = default(T);
            // Empty or null text gives a fresh default object instead of an error.
            if (String.IsNullOrEmpty(this._InnerExtendString))
            {
                data = new T();
            }
            else
            {
                data = this.deserializeJSON<T>(this._InnerExtendString);
            }
            return data;
        }

        /// <summary>
        /// 创建一个新的extendObject对象
        /// </summary>
        public void newInnerExtendObject<T>() where T : class, new()
        {
            // The fresh object is serialized at once and replaces any earlier JSON.
            this._innerExtend = new T();
            this.updateInnerExtendObjectInfo<T>();
        }

        /// <summary>
        /// 设置extendObject对象
        /// </summary>
        public void setInnerExtendObject<T>(T pObject) where T : class, new()
        {
            this._innerExtend = pObject;
            this.updateInnerExtendObjectInfo<T>();
        }

        /// <summary>
        /// 设置extendObject对象
        /// </summary>
        public void setInnerExtendObject(object pObject)
        {
            // Non-generic path: the JSON and the type name come from the object's runtime type.
            this._innerExtend = pObject;
            this.updateInnerExtendObjectInfo();
        }



        /// <summary>
        /// 提交Extend更改并结束当前编辑对象 如果没有更改则呈没有变化状态
        /// </summary>
        public void submitExtendAndEndEdit<T>() where T : class, new()
        {
            this.updateInnerExtendObjectInfo<T>();
            // Serialization runs first, so the edit closes over the updated text.
            base.endEdit(true);
        }

        /// <summary>
        /// 提交Extend更改
        /// </summary>
        public void submitExtend<T>() where T : class, new()
        {
            this.updateInnerExtendObjectInfo<T>();
            base.autoChangeRowState();
        }

        /// <summary>
        /// 提交Extend更改
        /// </summary>
        public void submitExtend()
        {
            this.updateInnerExtendObjectInfo();
            base.autoChangeRowState();
        }

        /// <summary>
        /// 根据RowState的状态重新调整行状态为Modified或者Unchanged
        /// </summary>
        public void autoChangeRowState(bool pUpdateInnerExtend)
        {
            if (pUpdateInnerExtend == true)
            {
                this.updateInnerExtendObjectInfo();
            }
            base.autoChangeRowState();
        }

        /// <summary>
        /// 更新相关内扩展对象相关信息
        /// </summary>
        protected void updateInnerExtendObjectInfo<T>() where T : class, new()
        {
            // Writes the backing field directly and bypasses the setter, so the cache is kept. A
            // null cache clears the text, yet the type name is still set to T.
            if (this._innerExtend == null)
            {
                this._InnerExtendString = string.Empty;
            }
            else
            {
                // The cache is cast to T, and the recorded type name is typeof(T).FullName, not
                // the object's runtime type.
                this._InnerExtendString = this.serializeJSON<T>(this._innerExtend as T);
            }
            this.mInnerExtendObjectType = typeof(T).FullName;
            this.sendPropertyChanged("InnerExtendString");
        }

        /// <summary>
        /// 更新相关内扩展对象相关信息
        /// </summary>
        protected void updateInnerExtendObjectInfo()
        {
            if (this._innerExtend == null)
            {
                this._InnerExtendString = string.Empty;
            }
            else
            {
                this._InnerExtendString = JsonConvert.SerializeObject(this._innerExtend);
                // Unlike the generic overload, this one leaves the type name unchanged when the
                // cache is null.
                this.mInnerExtendObjectType = this._innerExtend.GetType().FullName;
            }
            this.sendPropertyChanged("InnerExtendString");
        }
    }
}
