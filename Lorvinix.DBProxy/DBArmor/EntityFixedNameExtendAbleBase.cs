/*
 * Gives an entity a typed extension object of type T, persisted as one JSON string. The string and
 * the object cache the same data: the object is parsed from the string on first read, and once it
 * exists each read of the string reserializes it. Only the string is serialized.
 */
using System;
using System.Runtime.Serialization;
using System.ComponentModel;
using Newtonsoft.Json;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 支持，类型安全额定义实体类
    /// </summary>
    /// <typeparam name="T"></typeparam>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract()]
    public class EntityFixedNameExtendAbleBase<T> : EntityFixedNameOuterExtendAbleBase where T : new()
    {
        #region 私有变量
        protected string _InnerExtendString = null;
        [NonSerialized]
        private T _innerExtend;
        #endregion

        #region 类型属性

        [DisplayName("内部扩展字段")]
        [Category("扩展数据")]
        [Browsable(false)]
        [DBField(2147483647)]
        [JsonProperty]
        public virtual String fInnerExtendString
        {
            get
            {
                // With no object materialized yet, the stored text is returned as is, even if it
                // would not parse.
                if (_innerExtend == null && !String.IsNullOrEmpty(_InnerExtendString))
                {
                    return _InnerExtendString;
                }
                else
                {
                    // Reading mInnerExtend here creates a default T when the text is empty, so the
                    // result is that T's JSON.
                    _InnerExtendString = serializeJSON<T>(mInnerExtend);
                    return _InnerExtendString;
                }
            }
            set
            {
                sendPropertyChanging();
                // Clearing the cached object makes the next mInnerExtend read parse the new text;
                // the changed event fires even when the value is equal.
                if (_InnerExtendString != value)
                {
                    _InnerExtendString = value;
                    if (_innerExtend != null)
                    {
                        _innerExtend = default(T);
                    }
                }
                sendPropertyChanged("fInnerExtendString");
            }
        }
        //2013-01-07 如果依赖注入，则标记不自动保存，交由外部接管保存
        /// <summary>
        /// 依赖注入的示例，可以标记不自动保存
        /// </summary>
        [EntityInternalInfo]     
        [Browsable(false)]
        public T mInnerExtend
        {
            get
            {
                if (_innerExtend == null)
                {
                    try
                    {
                        if (String.IsNullOrEmpty(_InnerExtendString))
                        {
                            _innerExtend = new T();
                        }
                        else
                        {
                            _innerExtend = deserializeJSON<T>(_InnerExtendString);
                        }
                    }
                    catch
                    {
                        // The fresh T is not stored, so edits to it are lost and the next read
                        // parses the same text again.
                        return new T();
                    }
                }
                return _innerExtend;
            }
            //2013-01-07 这个也是为了依赖注入添加的，外部创建了一个
            set
            {
                // The string is not updated here; its getter reserializes this object on the next
                // read.
                _innerExtend = value;
                sendPropertyChanged("mInnerExtend");
            }
        }
        #endregion
    }
}
