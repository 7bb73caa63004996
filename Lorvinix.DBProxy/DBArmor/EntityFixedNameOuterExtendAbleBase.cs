/*
 * Exposes the inherited mOuterExtendString as a database field and an opt-in JSON property, with
 * no storage of its own; EntityFixedNameExtendAbleBase builds on this to add a typed inner
 * extension.
 */
using System;
using System.Runtime.Serialization;
using System.ComponentModel;
using Newtonsoft.Json;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 固定格式的实体，只支持外部扩展定义，内部可能会后续封装
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract()]
    public class EntityFixedNameOuterExtendAbleBase : EntityOuterExtendAbleBase
    {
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
