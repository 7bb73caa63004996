/*
 * Keeps an object of a caller-chosen type in step with its JSON text, held in _InnerExtendString.
 * getInnerExtendObject<T> parses the text once into _innerExtend, or creates a new T when there is
 * no text, and then reuses that object. setInnerExtendObject<T> and endEdit<T> write the object
 * back to text through updateInnerExtendObject<T>. Changes made to the returned object reach the
 * text only after one of those calls.
 */
using System;
using System.Runtime.Serialization;
using Newtonsoft.Json;
using Newtonsoft.Json.Serialization;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 可扩展的实体对像基类
    /// </summary>
    [Serializable]
    [DataContract, JsonObject(MemberSerialization.OptIn)]
    public class EntityExtendAbleBase : EntityOuterExtendAbleBase
    {


        /// <summary>
        /// 扩展字段（内部扩展字段，保存对象类型，密文等）
        /// </summary>
        protected string _InnerExtendString;

        /// <summary>
        /// 内部扩展对像类型标识
        /// </summary>
        private string bq;

        [DBField(100)]
        [System.ComponentModel.DisplayName("内部扩展对像类型标识")]
        [System.ComponentModel.Category("扩展数据")]
        [System.ComponentModel.Browsable(false)]
        public virtual string fInnerExtendObjectType
        {
            get { return bq; }
            set { bq = value; }
        }

        [System.ComponentModel.DisplayName("内部扩展字段")]
        [DBField(int.MaxValue)]
        [System.ComponentModel.Category("扩展数据")]
        [System.ComponentModel.Browsable(false)]
        /// <summary>
        /// 扩展字段（内部扩展字段，保存对象类型，密文等）
        /// </summary>
        public virtual string fInnerExtendString
        {
            get { return _InnerExtendString; }
            set
            {
                // Assigning the same text keeps the cached object. Any different text, including
                // null, drops it so that the next getInnerExtendObject<T> parses the new text.
                if (_InnerExtendString != value)
                {
                    _innerExtend = null;
                }
                _InnerExtendString = value;
            }
        }


        /// <summary>
        /// 扩展对像数据保存扩展字段的对像
        /// </summary>
        protected object _innerExtend = null;

        /// <summary>
        /// 获取内部扩展对象
        /// </summary>
        /// <typeparam name="T">对像类型</typeparam>
        /// <returns></returns>
        public T getInnerExtendObject<T>() where T : class, new()
        {
            // Once _innerExtend is set, later calls re-read _InnerExtendString only after
            // fInnerExtendString is given a different text.
            if (_innerExtend == null)
            {
                try
                {
                    if (string.IsNullOrEmpty(_InnerExtendString))
                    {
                        // The new default T is cached, but the text stays empty until
                        // updateInnerExtendObject<T> runs.
                        _innerExtend = new T();
                    }
                    else
                    {
                        _innerExtend = deserializeJSON<T>(_InnerExtendString);
                    }
                }
                catch (Exception)
                {
                    // Clearing the cache before rethrowing lets a later call try parsing again.
                    _innerExtend = null;
                    throw;
                }
            }

            // If the cached object is not a T, for example one built earlier for another type
            // argument, this returns null and the cache is not rebuilt.
            return _innerExtend as T;
        }
        /// <summary>
        /// 设置扩展对像
        /// </summary>
        /// <typeparam name="T">对像类型</typeparam>
        /// <param name="pObject">object</param>
        public void setInnerExtendObject<T>(T pObject) where T : class, new()
        {
            // Passing null here makes the stored text empty.
            _innerExtend = pObject;

            updateInnerExtendObject<T>();
        }
        /// <summary>
        /// 结段编辑
        /// </summary>
        /// <typeparam name="T"></typeparam>
        public void endEdit<T>() where T : class, new()
        {
            // Serializing first puts edits made to the cached object into the text before
            // base.endEdit(true) runs.
            updateInnerExtendObject<T>();

            base.endEdit(true);
        }
        /// <summary>
        /// 更新扩展对像
        /// </summary>
        protected void updateInnerExtendObject<T>() where T : class, new()
        {
            if (_innerExtend == null)
            {
                _InnerExtendString = string.Empty;
            }
            else
            {
                // This writes the backing field rather than the property, so the cached object is
                // kept instead of cleared.
                _InnerExtendString = serializeJSON<T>(_innerExtend as T);
            }

            // The recorded name comes from T, not from the object's runtime type.
            fInnerExtendObjectType = typeof(T).FullName;

            // Only the text property is announced here; the type-name setter raises no
            // notification of its own.
            sendPropertyChanged("fInnerExtendString");
        }

        

    }
}
