/*
 * A display item that holds a title and a value. With opt-in JSON serialization, only members
 * marked [JsonProperty], such as these two, are written.
 */
using Lorvinix.DBProxy.DBArmor;
using Lorvinix.DBProxy.DBArmor.Entitys;
using Lorvinix.DBProxy.DBArmor.Entitys.ExtendEntitys;
using Newtonsoft.Json;
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 通用型的展示扩展项
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class OuterExtendItem : EntityEventBase
    {
        [JsonProperty]
        public string mTitle { get; set; }

        [JsonProperty]
        public string mValue { get; set; }

        public OuterExtendItem()
        {
        }

        /// <summary>
        /// Sets both fields; the parameterless constructor leaves them null.
        /// </summary>
        public OuterExtendItem(string pTitle, string pValue)
        {
            this.mTitle = pTitle;
            this.mValue = pValue;
        }
    }
}
