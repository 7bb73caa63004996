/*
 * Exposes the inner and outer extension strings kept by EntityMultiExtendAbleBase as database
 * fields and opt-in JSON properties. Neither property holds its own state: each get and set passes
 * straight through to the inherited mInnerExtendString or mOuterExtendString, so whatever rules
 * the base applies to those members still hold.
 */
using System;
using System.Runtime.Serialization;
using System.ComponentModel;
using Newtonsoft.Json;

namespace Lorvinix.DBProxy.DBArmor
{
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract()]
    public class EntityFixedNameMultiExtendAbleBase : EntityMultiExtendAbleBase
    {
        /// <summary>
        /// 内部扩展字段
        /// </summary>
        [DisplayName("内部扩展字段")]
        [Category("扩展数据")]
        [Browsable(false)]
        [DBField(2147483647)]
        [JsonProperty]
        public virtual String fInnerExtendString
        {
            get
            {
                return mInnerExtendString;
            }
            set
            {
                mInnerExtendString = value;
            }
        }


        /// <summary>
        /// 外部扩展字段
        /// </summary>
        [DisplayName("外部扩展字段")]
        [Category("扩展数据")]
        [Browsable(false)]
        [DBField(2147483647)]
        [JsonProperty]
        public virtual String fOuterExtendString
        {
            get
            {
                return mOuterExtendString;
            }
            set
            {
                mOuterExtendString = value;
            }
        }
    }
}
