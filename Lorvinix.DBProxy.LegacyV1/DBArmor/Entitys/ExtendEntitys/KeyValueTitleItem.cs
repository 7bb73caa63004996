/*
 * A display item whose inherited title and value are joined by a key, giving a key-title-value
 * triple. mKey is marked for JSON, so it is serialized together with the other two.
 */
using Lorvinix.DBProxy.DBArmor;
using Lorvinix.DBProxy.DBArmor.Entitys;
using Newtonsoft.Json;
using System;

namespace Lorvinix.DBProxy.DBArmor.Entitys.ExtendEntitys
{
    /// <summary>
    ///  三元组的展示扩展项 双键 可以是分组、子类之间的关系
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class KeyValueTitleItem : OuterExtendItem
    {
        /// <summary>
        /// 键
        /// </summary>
        [JsonProperty]
        public string mKey { get; set; }

        public KeyValueTitleItem()
        {
            ;
        }

        /// <summary>
        /// Arguments come in the order key, title, value.
        /// </summary>
        public KeyValueTitleItem(string pKey, string pTitle, string pValue)
        {
            this.mKey = pKey;
            this.mTitle = pTitle;
            this.mValue = pValue;
        }
    }
}
