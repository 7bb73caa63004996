/*
 * Gives entities a free-form list of string key/value pairs (OuterExtendItem), stored as JSON text
 * in fOuterExtendString. mOuterExtend builds the list from the text on first use and wraps it in
 * an EventList whose eChanged event marks the entity's row state through autoChangeRowState. Once
 * the list exists, reading fOuterExtendString serializes it again, trimming it when it grows
 * large. Assigning new text discards the list, and setOuterValue and getOuterValue find items by
 * exact key match.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using Newtonsoft.Json;
using System.Runtime.Serialization;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// One key/value pair; members are opt-in for JSON, so only mTitle and mValue are written.
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class OuterExtendItem : EntityEventBase
    {
        /// <summary>
        /// 键
        /// </summary>
        [JsonProperty]
        public string mTitle { get; set; }

        /// <summary>
        /// 值
        /// </summary>
        [JsonProperty]
        public string mValue { get; set; }

        public OuterExtendItem() { }
        /// <summary>
        /// 将外部扩展转化为实体的一部分
        /// </summary>
        /// <param name="pTitle">键</param>
        /// <param name="pValue">值</param>
        public OuterExtendItem(string pTitle, string pValue)
        {
            this.mTitle = pTitle;
            this.mValue = pValue;
        }

    }

    /// <summary>
    /// 扩展数据属性标记基类
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn), DataContract]
    public class EntityOuterExtendAbleBase : EntityNotifyableBase
    {
        private string _OuterExtendString;

        #region 外部扩展字段设计

        private EventList<OuterExtendItem> _outerExtend = null;

        /// <summary>
        /// 外部扩展字段存储
        /// </summary>
        [System.ComponentModel.DisplayName("外部扩展字段")]
        [System.ComponentModel.Category("扩展数据")]
        [System.ComponentModel.Browsable(false)]
        [DBField(2147483647)]
        [JsonProperty]
        public virtual string fOuterExtendString
        {
            get
            {
                // Text that was never turned into a list is returned untouched.
                if (_outerExtend == null && !string.IsNullOrEmpty(_OuterExtendString))
                {
                    return _OuterExtendString;
                }

                string json = string.Empty;
                List<OuterExtendItem> subList;
                // Size cap: pass 0 serializes every item. With more than 100 items and JSON over
                // 4000 characters, pass i keeps only the first Count/2^i items, rounded by
                // Convert.ToInt32 with .5 going to the even integer. For example, 101 items keep
                // 50 on pass 1, and 300 items keep 150, then 75. Dropped items are missing only
                // from the stored text and stay in the in-memory list. The loop ends at the latest
                // when the kept count reaches 0.
                for (int i = 0; ; i++)
                {
                    if (i > 0 && mOuterExtend.Count > 100)
                    {
                        subList = new List<OuterExtendItem>(this.mOuterExtend.GetRange(0, Convert.ToInt32(this.mOuterExtend.Count / Math.Pow(2, i))));
                    }
                    else
                    {
                        subList = new List<OuterExtendItem>(this.mOuterExtend);
                    }
                    json = this.serializeJSON<List<OuterExtendItem>>(subList);
                    if (json.Length <= 4000 || mOuterExtend.Count <= 100)
                    {
                        break;
                    }
                }

                this._OuterExtendString = json;
                return _OuterExtendString;
            }
            set
            {
                this.sendPropertyChanging();
                // Equal text keeps the current list; different text clears and drops it, so
                // mOuterExtend rebuilds from the new text.
                if (this._OuterExtendString != value)
                {
                    this._OuterExtendString = value;
                    if (_outerExtend != null)
                    {
                        _outerExtend.Clear();
                        _outerExtend = null;
                    }
                }
                this.sendPropertyChanged("fOuterExtendString");

            }
        }
        #endregion



        #region 无特定的键值对象
        /// <summary>
        /// 设置外部扩展字段
        /// </summary>
        /// <param name="pKey">要设置的键</param>
        /// <param name="pValue">要设置的值</param>
        public void setOuterValue(string pKey, string pValue)
        {
            EventList<OuterExtendItem> outExtendList = mOuterExtend;
            // Keys compare with ==, which is ordinal and case-sensitive, and the first match wins
            // if the list holds duplicates.
            OuterExtendItem mROE = outExtendList.Find(p => { return p.mTitle == pKey; });
            if (mROE != null)
            {
                // Changing an item's value leaves the list itself unchanged, so the row state is
                // marked here directly. A new key goes through Add on the list and leaves the
                // marking to the eChanged subscription.
                mROE.mValue = pValue;
                this.autoChangeRowState();
            }
            else
            {
                outExtendList.Add(new OuterExtendItem(pKey, pValue));
            }
        }

        /// <summary>
        /// 获取外部扩展字段
        /// </summary>
        /// <param name="pKey">要获取的外部扩展字段的键</param>
        /// <param name="pDefualtValue">默认值</param>
        /// <returns>获取的外部扩展字段</returns>
        public string getOuterValue(string pKey, string pDefualtValue = "")
        {
            // A found item returns its value even when that is null; the default comes back only
            // when no key matches.
            OuterExtendItem mROE = mOuterExtend.Find(p => { return p.mTitle == pKey; });
            if (mROE != null)
            {
                return mROE.mValue;
            }
            return pDefualtValue;
        } 
        #endregion

        #region 外部扩展对像实现
        /// <summary>
        /// 外部扩展属性
        /// </summary>
        [EntityInternalInfo, Browsable(false)]
        public EventList<OuterExtendItem> mOuterExtend
        {
            get
            {
                if (_outerExtend == null)
                {
                    try
                    {
                        if (string.IsNullOrEmpty(_OuterExtendString))
                        {
                            _outerExtend = new EventList<OuterExtendItem>();
                        }
                        else
                        {
                            List<OuterExtendItem> tempList = this.deserializeJSON<List<OuterExtendItem>>(_OuterExtendString);
                            _outerExtend = new EventList<OuterExtendItem>(tempList);
                        }
                    }
                    catch
                    {
                        // Bad JSON becomes an empty list. Because a list now exists, the next read
                        // of fOuterExtendString writes "[]" over the unreadable text.
                        _outerExtend = new EventList<OuterExtendItem>();
                    }
                    // Subscribed once, at the moment the list is created here.
                    _outerExtend.eChanged += new EventHandler<DBListChangedEventArgs<OuterExtendItem>>(outExtendChanged);
                }
                return _outerExtend;
            }
            set
            {
                // Unhooks the old list so its later changes no longer mark this entity; assigning
                // null makes the getter rebuild from the stored text.
                if (_outerExtend != null)
                {
                    _outerExtend.eChanged -= new EventHandler<DBListChangedEventArgs<OuterExtendItem>>(outExtendChanged);
                }
                _outerExtend = value;
                if (_outerExtend != null)
                {
                    _outerExtend.eChanged += new EventHandler<DBListChangedEventArgs<OuterExtendItem>>(outExtendChanged);
                }
            }
        }

        /// <summary>
        /// 外部扩展列表变化
        /// </summary>
        protected void outExtendChanged(object sender, DBListChangedEventArgs<OuterExtendItem> e)
        {
            // Changes are ignored while no list is held.
            if (_outerExtend != null)
            {
                this.autoChangeRowState();
            }
        } 
        #endregion
    }
}
