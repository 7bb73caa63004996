/*
 * Stores a list of title/value pairs for an entity as JSON text, parsed on first use into an
 * EventList that is cached. Typed setters and getters convert values to and from text and look
 * items up by title. Any change through the list or an item value calls autoChangeRowState.
 * Reading mOuterExtendString after the list exists serializes the list again and cuts long output.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using Newtonsoft.Json;
using System.Runtime.Serialization;

namespace Lorvinix.DBProxy.DBArmor
{
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract()]
    public class EntityOuterExtendAbleBase : EntityNotifyableBase
    {
        /// <summary>
        /// JSON text of the item list; it is used as stored only until mOuterExtend builds the
        /// list, after which the getter rebuilds it from the list.
        /// </summary>
        private string _OuterExtendString = null;
        /// <summary>
        /// Parsed item list; null means the text has not been parsed yet or was dropped by the
        /// string setter.
        /// </summary>
        private EventList<OuterExtendItem> _outerExtend;


        /// <summary>
        /// 外部扩展字段
        /// </summary>
        [DisplayName("外部扩展字段")]
        [Category("扩展数据")]
        [Browsable(false)]
        [JsonProperty]
        public virtual String mOuterExtendString
        {
            get
            {
                // The stored text is returned unchanged only while the list is unbuilt and the
                // text is non-empty; otherwise the list is built if needed and serialized.
                if (_outerExtend == null && !String.IsNullOrEmpty(_OuterExtendString))
                {
                    return _OuterExtendString;
                }
                else
                {
                    //数据过大就除以2再数据
                    String jsonString = String.Empty;
                    List<OuterExtendItem> newData;
                    int scaleRatio = 0;//缩小倍数
                    // The loop ends once the JSON fits in 4000 characters, or at once when the
                    // list has 100 items or fewer, so only lists above 100 items are ever cut.
                    do
                    {
                        if (scaleRatio > 0 && mOuterExtend.Count > 100)
                        {
                            // With 300 items the passes take 300, 150, 75 and then 38 items, since
                            // Convert.ToInt32 rounds 37.5 to the even 38.
                            newData = new List<OuterExtendItem>(mOuterExtend.GetRange(0, Convert.ToInt32(mOuterExtend.Count / Math.Pow(2f, scaleRatio))));
                        }
                        else
                        {
                            //2013-05-14 这里要重新拷贝一个列表，不然不能触发对像的属性改变事件
                            newData = new List<OuterExtendItem>(mOuterExtend);
                        }
                        jsonString = serializeJSON<List<OuterExtendItem>>(newData);
                        scaleRatio++;
                    }
                    while (jsonString.Length > 4000 && mOuterExtend.Count > 100);

                    // The possibly cut text replaces the stored string, while _outerExtend still
                    // holds every item.
                    _OuterExtendString = jsonString;
                    return _OuterExtendString;
                }
            }
            set
            {
                sendPropertyChanging();
                // A different string drops the parsed list, so the next mOuterExtend read parses
                // the new text.
                if (_OuterExtendString != value)
                {
                    _OuterExtendString = value;
                    if (_outerExtend != null)
                    {
                        _outerExtend.Clear();
                        _outerExtend = null;
                    }
                }
                // The change notices are sent even when the value is unchanged.
                sendPropertyChanged("OuterExtendString");
            }
        }

        public void setOuterValue(string pKey, bool pValue)
        {
            // Stored as True or False by Convert.ToString.
            setOuterValue(pKey, Convert.ToString(pValue));
        }



        public void setOuterValue(string pKey, string pValue)
        {
            //2019-09-20 修改会导致批量指定头不能自己扩展
            OuterExtendItem item = mOuterExtend.Find(p => p.mTitle == pKey);
            // Only the first item with the title is changed. A value change does not go through
            // the list, so the row state is updated here; the add branch goes through
            // mOuterExtend, whose eChanged event is wired to outExtendChanged.
            if (item != null)
            {
                item.mValue = pValue;
                autoChangeRowState();
            }
            else
            {
                mOuterExtend.Add(new OuterExtendItem(pKey, pValue));
            }
        }

        public bool getOuterValue(string pKey, bool pDefualtValue = false)
        {
            string ret = getOuterValue(pKey, pDefualtValue.ToString());
            // Convert.ToBoolean gives false for a null value and throws FormatException for text
            // other than True or False in any case; getOuterBoolValue gives null instead.
            return Convert.ToBoolean(ret);
        }

        public string getOuterValue(string pKey, string pDefualtValue = "")
        {
            //2019-09-20 修改会导致批量指定头不能自己扩展
            OuterExtendItem item = mOuterExtend.Find(p => p.mTitle == pKey);
            if (item != null)
            {
                return item.mValue;
            }
            else
            {
                return pDefualtValue;
            }
        }

        /// <summary>
        /// The numeric setters write with the invariant culture, so 1.5 is stored as 1.5 in every
        /// locale; a null nullable stores a null value.
        /// </summary>
        public void setOuterValue(string pKey, int pValue) { setOuterValue(pKey, Convert.ToString(pValue, System.Globalization.CultureInfo.InvariantCulture)); }
        public void setOuterValue(string pKey, double pValue) { setOuterValue(pKey, Convert.ToString(pValue, System.Globalization.CultureInfo.InvariantCulture)); }
        public void setOuterValue(string pKey, decimal pValue) { setOuterValue(pKey, Convert.ToString(pValue, System.Globalization.CultureInfo.InvariantCulture)); }
        public void setOuterValue(string pKey, decimal? pValue) { setOuterValue(pKey, pValue.HasValue ? Convert.ToString(pValue.Value, System.Globalization.CultureInfo.InvariantCulture) : null); }
        public void setOuterValue(string pKey, int? pValue) { setOuterValue(pKey, pValue.HasValue ? Convert.ToString(pValue.Value, System.Globalization.CultureInfo.InvariantCulture) : null); }
        public void setOuterValue(string pKey, bool? pValue) { setOuterValue(pKey, pValue.HasValue ? Convert.ToString(pValue.Value) : null); }
        public void setOuterValue(string pKey, double? pValue) { setOuterValue(pKey, pValue.HasValue ? Convert.ToString(pValue.Value, System.Globalization.CultureInfo.InvariantCulture) : null); }
        /// <summary>
        /// NumberStyles.Any with the invariant culture reads text such as 1,000.5 as 1000.5; a
        /// missing key or unparsable text gives null.
        /// </summary>
        public decimal? getOuterDecimalValue(string pKey) { var s = getOuterValue(pKey, (string)null); decimal d; return decimal.TryParse(s, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out d) ? d : (decimal?)null; }
        public bool? getOuterBoolValue(string pKey) { var s = getOuterValue(pKey, (string)null); bool b; return bool.TryParse(s, out b) ? b : (bool?)null; }
        /// <summary>
        /// int.TryParse here uses the current culture and the default integer style.
        /// </summary>
        public int? getOuterIntValue(string pKey) { var s = getOuterValue(pKey, (string)null); int i; return int.TryParse(s, out i) ? i : (int?)null; }
        public double? getOuterDoubleValue(string pKey) { var s = getOuterValue(pKey, (string)null); double d; return double.TryParse(s, System.Globalization.NumberStyles.Any, System.Globalization.CultureInfo.InvariantCulture, out d) ? d : (double?)null; }
        public bool haveOuterKey(String pKey)
        {
            return mOuterExtend.Exists(p => p.mTitle == pKey);
        }

        //2013-01-07 如果依赖注入，则标记不自动保存，交由外部接管保存
        /// <summary>
        /// 依赖注入的示例，可以标记不自动保存
        /// </summary>
        [EntityInternalInfo]
        [Browsable(false)]
        public EventList<OuterExtendItem> mOuterExtend
        {
            get
            {
                if (_outerExtend == null)
                {
                    // Text that fails to deserialize leaves an empty list, and the next read of
                    // mOuterExtendString then serializes that empty list over it.
                    try
                    {
                        if (String.IsNullOrEmpty(_OuterExtendString))
                        {
                            _outerExtend = new EventList<OuterExtendItem>();
                        }
                        else
                        {
                            List<OuterExtendItem> tmp = deserializeJSON<List<OuterExtendItem>>(_OuterExtendString);
                            _outerExtend = new EventList<OuterExtendItem>(tmp);
                        }
                    }
                    catch
                    {
                        _outerExtend = new EventList<OuterExtendItem>();
                    }
                    // The handler is attached once, when the list is created.
                    _outerExtend.eChanged += new EventHandler<DBListChangedEventArgs<OuterExtendItem>>(outExtendChanged);
                }
                return _outerExtend;
            }
            //2013-01-07 这个也是为了依赖注入添加的，外部创建了一个
            set
            {
                if (_outerExtend != null)
                {
                    // A new delegate for the same method and target compares equal, so this
                    // detaches the handler added earlier.
                    _outerExtend.eChanged -= new EventHandler<DBListChangedEventArgs<OuterExtendItem>>(outExtendChanged);
                }
                // Assigning null makes the next read rebuild the list from the stored string.
                _outerExtend = value;
                if (_outerExtend != null)
                {
                    _outerExtend.eChanged += new EventHandler<DBListChangedEventArgs<OuterExtendItem>>(outExtendChanged);
                }                
            }
        }

        protected void outExtendChanged(object sender, DBListChangedEventArgs<OuterExtendItem> e)
        {
            // Changes count only while a list is attached.
            if (_outerExtend != null)
            {
                autoChangeRowState();
            }
        }
    }
}
