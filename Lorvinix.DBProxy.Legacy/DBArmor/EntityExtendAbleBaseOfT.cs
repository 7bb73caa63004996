/*
 * Typed form of the inner extension: each entity holds one T, kept both as JSON in
 * fInnerExtendString and as an object in mInnerExtend. Until mInnerExtend is read, the stored text
 * passes through unchanged. Once an object exists, every read of fInnerExtendString serializes it
 * again, so edits on the object need no explicit save. Assigning new text discards the object,
 * which is rebuilt from that text on the next read.
 */
using System;
using Newtonsoft.Json;
using System.Runtime.Serialization;
using System.ComponentModel;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    ///对扩展属性指定类型的扩展属性基类
    /// </summary>
    /// <typeparam name="T">扩展属性的类型</typeparam>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn), DataContract]
    public class EntityExtendAbleBase<T> : EntityOuterExtendAbleBase where T : new()
    {
        protected string _InnerExtendString;

        #region 内部扩展字段存储设计
        private T _innerExtend;

        /// <summary>
        /// 内部扩展字符存储
        /// </summary>
        [System.ComponentModel.DisplayName("内部扩展字段")]
        [System.ComponentModel.Category("扩展数据")]
        [System.ComponentModel.Browsable(false)]
        [DBField(2147483647)]
        [JsonProperty]
        public virtual string fInnerExtendString
        {
            get
            {
                // Text loaded from the database and never touched is returned as is. Empty text
                // goes through mInnerExtend, so reading it gives the JSON of a new T rather than
                // an empty string.
                if (_innerExtend == null && !string.IsNullOrEmpty(_InnerExtendString))
                {
                    return _InnerExtendString;
                }
                else
                {
                    _InnerExtendString = this.serializeJSON<T>(this.mInnerExtend);
                    return _InnerExtendString;
                }
            }
            set
            {
                this.sendPropertyChanging();
                // Equal text keeps the current object; the changing and changed notifications are
                // raised either way.
                if (_InnerExtendString != value)
                {
                    _InnerExtendString = value;
                    if (_innerExtend != null)
                    {
                        _innerExtend = default(T);
                    }
                }
                this.sendPropertyChanged("fInnerExtendString");
            }
        }
        #endregion

        /// <summary>
        /// 内部扩展属性
        /// </summary>
        [EntityInternalInfo, Browsable(false)]
        public T mInnerExtend
        {
            // Created lazily. Bad JSON gives a new T that is not kept, so the stored text is saved
            // unchanged.
            get
            {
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
                        return new T();
                    }
                }
                return _innerExtend;
            }
            set
            {
                // The text is not rewritten here: the next read of fInnerExtendString serializes
                // this value, and null makes the getter rebuild from the stored text.
                _innerExtend = value;
                this.sendPropertyChanged("mInnerExtend");
            }
        }

    }
}
