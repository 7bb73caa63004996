/*
 * Lets an entity carry one extra object of a caller-chosen type, stored as JSON text in
 * fInnerExtendString, with its type name in fInnerExtendObjectType. getInnerExtendObject<T> turns
 * the text into an object once and caches it. Edits to that object reach the text only when
 * setInnerExtendObject, endEdit or updateInnerExtendObject serializes it back, and assigning
 * different text drops the cache. EntityInternalInfoAttribute, defined alongside, is an empty
 * marker placed on members such as the extension objects.
 */
using System;
using System.Data;
using Newtonsoft.Json;
using System.Runtime.Serialization;
using System.ComponentModel;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 扩展数据属性标示---Attribute
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class EntityInternalInfoAttribute : Attribute
    {
        public EntityInternalInfoAttribute()
        {
        }
    }

    /// <summary>
    ///扩展数据属性标记基类
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn), DataContract]
    public class EntityExtendAbleBase : EntityOuterExtendAbleBase
    {
        protected string _InnerExtendString;

        #region 内部扩展字段存储设计
        protected Object _innerExtend = null;
        /// <summary>
        /// 内部扩展字段类型名称
        /// </summary>
        [System.ComponentModel.DisplayName("内部扩展对像类型标识")]
        [System.ComponentModel.Category("扩展数据")]
        [System.ComponentModel.Browsable(false)]
        [DBField(100)]
        public virtual string fInnerExtendObjectType { get; set; }
        /// <summary>
        /// 内部扩展字符存储
        /// </summary>
        [System.ComponentModel.DisplayName("内部扩展字段")]
        [System.ComponentModel.Category("扩展数据")]
        [System.ComponentModel.Browsable(false)]
        [DBField(2147483647)]
        public virtual string fInnerExtendString
        {
            get
            {
                return _InnerExtendString;
            }
            set
            {
                // Only a real change of text drops the cached object, so assigning the same string
                // keeps unsaved edits on it; no change notification is raised here.
                if (_InnerExtendString != value)
                {
                    _innerExtend = null;
                }
                _InnerExtendString = value;
            }
        }

        #endregion


        #region 内部扩展对象方法

        /// <summary>
        /// 获取输入扩展对象
        /// </summary>
        /// <typeparam name="T">扩展对像的类型</typeparam>
        /// <returns>扩展对象</returns>
        public T getInnerExtendObject<T>() where T : class, new()
        {
            // The cache is untyped and filled once: after it holds one type, asking for another T
            // returns null through the as cast until the text is reassigned. A JSON failure is
            // rethrown and the cache stays empty, so the next call tries again.
            if (_innerExtend == null)
            {
                try
                {
                    if (string.IsNullOrEmpty(_InnerExtendString))
                    {
                        _innerExtend = new T();
                    }
                    else
                    {
                        _innerExtend = this.deserializeJSON<T>(_InnerExtendString);
                    }
                }
                catch
                {
                    throw;
                }
            }
            return _innerExtend as T;
        }

        /// <summary>
        /// 设置实体扩展对象
        /// </summary>
        /// <typeparam name="T">扩展对像的类型</typeparam>
        /// <param name="pObject">扩展属性对像</param>
        public void setInnerExtendObject<T>(T pObject) where T : class, new()
        {
            // Null is accepted; it is then stored as an empty string.
            _innerExtend = pObject;
            updateInnerExtendObject<T>();
        }
        /// <summary>
        /// 结束编辑状态
        /// </summary>
        public void endEdit<T>() where T : class, new()
        {
            // Serializes first, so the text is current before the base class finishes the edit.
            updateInnerExtendObject<T>();
            base.endEdit(true);
        }

        /// <summary>
        /// 更新属性变化
        /// </summary>
        protected void updateInnerExtendObject<T>() where T : class, new()
        {
            // Writes the backing field rather than the property, so the cached object survives;
            // fInnerExtendObjectType is set even when there is no object.
            if (_innerExtend == null)
            {
                _InnerExtendString = String.Empty;
            }
            else
            {
                _InnerExtendString = serializeJSON<T>(_innerExtend as T);
            }
            fInnerExtendObjectType = typeof(T).FullName;
            this.sendPropertyChanged("fInnerExtendString");
        }

        #endregion
    }


}
