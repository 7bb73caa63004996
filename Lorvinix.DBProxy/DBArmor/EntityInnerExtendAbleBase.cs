// From Lorvinix.DBProxy.LegacyV1 (DBArmor/Lorvinix.DBArmor.Base.AbleExtend.cs): the two inner-extension bases that DalnoLix.Entity
// ModbusItem inherits and Lorvinix.DBProxy lacks; the other classes of that file stand in Lorvinix.DBProxy.
using System;
using System.ComponentModel;
using Newtonsoft.Json;
using System.Runtime.Serialization;
namespace Lorvinix.DBProxy.DBArmor
{

    /// <summary>
    /// Shows the same JSON as mInnerExtendString under the name fInnerExtendString, the name that
    /// the base setter's change notification uses, and marks it as a DB field of size
    /// Int32.MaxValue.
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
            // Reading goes through the base getter, so it re-serializes the live object whenever
            // one has been built.
            get { return mInnerExtendString; }
            set { mInnerExtendString = value; }
        }


        #endregion
    }

    /// <summary>
    /// Holds extension data of type T in two forms, a JSON string and a lazily built object, with
    /// T's parameterless constructor as the empty value.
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

        public void raiseEventInnerExtendChange(string pArg)
        {
            // Changing goes first, then Changed, each with its own TEventArg carrying the same
            // text.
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
            get
            {
                // With no object built yet, the stored string is returned unchanged and may be
                // null.
                if (_innerExtend == null)
                {
                    return _InnerExtendString;

                }
                else
                {
                    // Re-serializing here makes edits to mInnerExtend's members show up in the
                    // string.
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
                    // Dropping the cached object makes the next mInnerExtend read deserialize the
                    // new string.
                    if (_innerExtend != null)
                    {
                        _innerExtend = default(T);
                    }
                }

                // Raised even when the value is unchanged, under the fixed-name property's name.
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

            get
            {
                if (_innerExtend == null)
                {
                    try
                    {
                        // A null or empty string gives a new T, which is then cached.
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
                        // On a failed parse the cache stays null, so each later read parses the
                        // string again and gets a new object.
                        return new T();

                    }

                }
                return _innerExtend;
            }
            set
            {
                // Nothing is serialized here; the string is rebuilt from this object on the next
                // mInnerExtendString read.
                _innerExtend = value;
                sendPropertyChanged("mInnerExtend");
            }
        }


        #endregion
    }
}
