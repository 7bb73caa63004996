/*
 * A title and value pair; with opt-in JSON only these two properties are written. The
 * parameterless constructor leaves both null.
 */
using System;
using Newtonsoft.Json;

namespace Lorvinix.DBProxy.DBArmor
{
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    public class OuterExtendItem : EntityEventBase
    {
        [JsonProperty]
        public String mTitle { get; set; }
        [JsonProperty]
        public String mValue { get; set; }

        public OuterExtendItem()
        {
        }

        public OuterExtendItem(string pTitle, string pValue)
        {
            mTitle = pTitle;
            mValue = pValue;
        }
    }
}
