/*
 * Entity base classes that carry free-form extension data as a JSON string, with the inner
 * extension also reachable as a typed object of T that is built lazily from that string. The
 * string and the object act as two views of one value: setting the string drops the cached object,
 * and reading the string while an object is cached serializes that object again, so whichever side
 * was written last wins. The fixed-name classes re-expose the base m-prefixed strings under
 * f-prefixed names tagged with DBField and JsonProperty. Change notification goes through the
 * inherited sendPropertyChanging and sendPropertyChanged.
 */
using System;
using System.ComponentModel;
using Lorvinix.Contracts.DBProxy.V1;
using Lorvinix.Contracts.Share;
using Newtonsoft.Json;
using System.Runtime.Serialization;
namespace Lorvinix.DBProxy.DBArmor
{

    /// <summary>
    /// Marker attribute with no members, applicable once to a property or field; mInnerExtend
    /// carries it.
    /// </summary>
    [AttributeUsage(System.AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class EntityInternalInfoAttribute : Attribute
    {

    }

    /// <summary>
    /// 实体实现的最终接口类-自定义附加
    /// 命名固定
    /// </summary>
    /// <typeparam name="T">内部扩展类类型</typeparam>
    [DataContract, Serializable, JsonObject(MemberSerialization.OptIn)]
    public class EntityFixedNameExtendAbleBase<T> : EntityFixedNameOuterExtendAbleBase
                    where T : new()
    {

        #region 内部扩展数据 - 不建议使用

        /// <summary>
        /// 内部扩展字段事件通知
        /// </summary>
        public event EventHandler<TEventArg<string>> eInnerExtendChanging;
        public event EventHandler<TEventArg<string>> eInnerExtendChanged;

        /// <summary>
        /// Fires the changing event and then the changed event with the same argument, each wrapped
        /// in its own TEventArg; no member in these classes calls it, so raising is left to
        /// callers.
        /// </summary>
        public void raiseEventInnerExtendChange(string pArg)
        {
            // The null check skips an event with no subscribers, which would otherwise throw when
            // invoked.
            if (eInnerExtendChanging != null)
            {
                eInnerExtendChanging(this, new TEventArg<string>(pArg));
            }

            if (eInnerExtendChanged != null)
            {
                eInnerExtendChanged(this, new TEventArg<string>(pArg));
            }
        }


        /// <summary>
        /// 用于数据绑定的序列化字段
        /// </summary>
        [DisplayName("Internal extension field")]
        [Category("Extended data")]
        [Browsable(false)]
        [DBField(Int32.MaxValue)]
        [JsonProperty]
        public virtual string fInnerExtendString
        {
            // There are three cases. With no cached object and non-empty stored text, the text is
            // returned as is. With no cached object and null or empty text, the result is
            // string.Empty. With a cached object, it is serialized, stored back into
            // _InnerExtendString and returned, so once mInnerExtend has been read the result comes
            // from serializeJSON rather than the text that was assigned.
            get
            {
                if (_innerExtend == null && !string.IsNullOrEmpty(_InnerExtendString))
                {
                    return _InnerExtendString;
                }
                else
                {
                    if (_innerExtend == null)
                    {
                        return string.Empty;
                    }
                    else
                    {
                        _InnerExtendString = this.serializeJSON<T>(_innerExtend);
                        return _InnerExtendString;
                    }

                }
            }

            // Changing is sent even when the value is equal; only a different value replaces the
            // text and discards the cached object, so the next mInnerExtend read parses the new
            // text.
            set
            {
                sendPropertyChanging();
                if (_InnerExtendString != value)
                {
                    _InnerExtendString = value;
                    if (_innerExtend != null)
                    {
                        _innerExtend = default(T);
                    }
                }

                // Changed is raised for equal values too, under the name fInnerExtendString.
                sendPropertyChanged("fInnerExtendString");

            }
        }

        protected string _InnerExtendString = null;

        /// <summary>
        /// NonSerialized keeps the cached object out of binary serialization, so only the string
        /// form is carried by it.
        /// </summary>
        [NonSerialized]
        protected T _innerExtend = default(T);

        /// <summary>
        /// 保存了序列化Json的自由流内容，可以存放自定义属性。如果想将子类序列化输出，请使用ExtendJson。
        /// </summary>
        [EntityInternalInfo]
        [Browsable(false)]
        public T mInnerExtend
        {

            // On the first read the object is created with new T() when the text is null or empty,
            // or parsed with deserializeJSON otherwise, and then cached. If parsing throws, a
            // fresh new T() is returned without caching, so each later read tries the parse again
            // and edits made to that returned instance are not kept.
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
            // Assigning stores the object without touching _InnerExtendString; the next
            // fInnerExtendString read serializes it. Only the changed notification for
            // mInnerExtend is sent, with no changing notification before it.
            set
            {
                _innerExtend = value;
                sendPropertyChanged("mInnerExtend");
            }
        }





        #endregion
    }

    /// <summary>
    /// Generic inner-extension base whose mInnerExtendString is re-exposed as fInnerExtendString
    /// with the DBField and JsonProperty tags.
    /// </summary>
    public class EntityFixedNameInnerExtendAbleBase<T> : EntityInnerExtendAbleBase<T>
                    where T : new()
    {

        #region 内部扩展数据

        /// <summary>
        /// 用于数据绑定的序列化字段
        /// </summary>
        [DisplayName("Internal extension field")]
        [Category("Extended data")]
        [Browsable(false)]
        [DBField(Int32.MaxValue)]
        [JsonProperty]
        public virtual string fInnerExtendString
        {
            // Both accessors forward to the base property, so the caching and notification rules
            // of mInnerExtendString apply unchanged.
            get { return mInnerExtendString; }
            set { mInnerExtendString = value; }
        }


        #endregion
    }
    /// <summary>
    /// 实体实现的最终接口类-自定义附加
    /// 命名固定
    /// </summary>
    [DataContract, Serializable, JsonObject(MemberSerialization.OptIn)]
    public class EntityFixedNameOuterExtendAbleBase : EntityOuterExtendAbleBase
    {
        /// <summary>
        /// 用于数据绑定的序列化字段
        /// </summary>
        [DisplayName("External extension field")]
        [Category("Extended data")]
        [Browsable(false)]
        [DBField(Int32.MaxValue)]
        [JsonProperty]
        public virtual string fOuterExtendString
        {
            // Forwards to mOuterExtendString of EntityOuterExtendAbleBase; this class adds only
            // the fixed name and the DBField and JsonProperty tags.
            get { return mOuterExtendString; }
            set { mOuterExtendString = value; }
        }

    }

    /// <summary>
    /// Same string-and-object pairing as EntityFixedNameExtendAbleBase, but with the object field
    /// private and the string named mInnerExtendString.
    /// </summary>
    public class EntityInnerExtendAbleBase<T> : EntityNotifyableBase
                where T : new()
    {

        #region 内部扩展数据

        /// <summary>
        /// 内部扩展字段事件通知
        /// </summary>
        public event EventHandler<TEventArg<string>> eInnerExtendChanging;
        public event EventHandler<TEventArg<string>> eInnerExtendChanged;

        /// <summary>
        /// Null-conditional invocation skips events without subscribers; changing fires before
        /// changed.
        /// </summary>
        public void raiseEventInnerExtendChange(string pArg)
        {
            eInnerExtendChanging?.Invoke(this, new TEventArg<string>(pArg));
            eInnerExtendChanged?.Invoke(this, new TEventArg<string>(pArg));
        }


        /// <summary>
        /// 用于数据绑定的序列化字段
        /// </summary>
        [DisplayName("Internal extension field")]
        [Category("Extended data")]
        [Browsable(false)]
        [JsonProperty]
        public virtual string mInnerExtendString
        {
            // Unlike the fixed-name version, the text is returned as stored when no object is
            // cached, so an unset value reads as null rather than string.Empty. When an object is
            // cached, it is serialized through mInnerExtend and stored back.
            get
            {
                if (_innerExtend == null)
                {
                    return _InnerExtendString;

                }
                else
                {
                    _InnerExtendString = this.serializeJSON<T>(mInnerExtend);
                    return _InnerExtendString;

                }
            }

            set
            {
                sendPropertyChanging();
                if (_InnerExtendString != value)
                {
                    _InnerExtendString = value;
                    if (_innerExtend != null)
                    {
                        _innerExtend = default(T);
                    }
                }

                // The changed notification carries the name fInnerExtendString, which matches the
                // wrapper in EntityFixedNameInnerExtendAbleBase rather than this property's own
                // name.
                sendPropertyChanged("fInnerExtendString");

            }
        }

        protected string _InnerExtendString = null;

        [NonSerialized]
        private T _innerExtend = default(T);

        /// <summary>
        /// 保存了序列化Json的自由流内容，可以存放自定义属性。如果想将子类序列化输出，请使用ExtendJson。
        /// </summary>
        [EntityInternalInfo]
        [Browsable(false)]
        public T mInnerExtend
        {

            // Lazy build as in the fixed-name class: empty text yields new T(), other text is
            // parsed and cached, and a parse failure returns an uncached new T().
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
                _innerExtend = value;
                sendPropertyChanged("mInnerExtend");
            }
        }


        #endregion
    }
    /// <summary>
    /// 实体实现的最终接口类-自定义附加
    /// </summary>
    [DataContract, Serializable, JsonObject(MemberSerialization.OptIn)]
    public class EntityFixedNameMultiExtendAbleBase : EntityMultiExtendAbleBase
    {

        /// <summary>
        /// 用于数据绑定的序列化字段
        /// </summary>
        [DisplayName("Internal extension field")]
        [Category("Extended data")]
        [Browsable(false)]
        [DBField(Int32.MaxValue)]
        [JsonProperty]
        public virtual string fInnerExtendString
        {
            // Marked JsonProperty, so under opt-in serialization this wrapper is written
            // to JSON.
            get { return mInnerExtendString; }
            // Writing through the wrapper goes to the base mInnerExtendString, whose setter
            // handles resetting the cache and sending notifications.
            set { mInnerExtendString = value; }
        }

        #region 外部扩展数据

        /// <summary>
        /// 用于数据绑定的序列化字段
        /// </summary>
        [DisplayName("External extension field")]
        [Category("Extended data")]
        [Browsable(false)]
        [DBField(Int32.MaxValue)]
        [JsonProperty]
        public virtual string fOuterExtendString
        {
            get { return mOuterExtendString; }
            // The outer extension is forwarded the same way to mOuterExtendString.
            set { mOuterExtendString = value; }
        }

        #endregion
    }
    /// <summary>
    /// 实体实现的最终接口类-自定义附加
    /// </summary>
    [DataContract, Serializable, JsonObject(MemberSerialization.OptIn)]
    public class EntityFixedNameMultiExtendAbleWithTypeBase : EntityFixedNameMultiExtendAbleBase
    {
        #region 内部扩展数据类型标记


        /// <summary>
        /// Forwards to mInnerExtendObjectType and is tagged DBField(150), unlike the Int32.MaxValue
        /// used on the text fields. Lacking JsonProperty, it is left out of JSON output under the
        /// class's opt-in member serialization.
        /// </summary>
        [DisplayName("Internal extension object type identification")]
        [Category("Extended data")]
        [Browsable(false)]
        [DBField(150)]
        public virtual string fInnerExtendObjectType
        {
            get { return mInnerExtendObjectType; }
            set { mInnerExtendObjectType = value; }
        }

        #endregion
    }
}
