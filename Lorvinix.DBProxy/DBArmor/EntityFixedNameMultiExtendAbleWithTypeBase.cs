/*
 * Adds the inner extension's object-type name as a database field of length 100, passing straight
 * through to the inherited mInnerExtendObjectType. Unlike the two extension strings it has no
 * JsonProperty, so opt-in JSON serialization leaves it out.
 */
using System;
using System.Runtime.Serialization;
using System.ComponentModel;
using Newtonsoft.Json;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 为了兼容，把父类的数据库字段改为undefine_，需要在这里重新定义一下
    /// </summary>
    [Serializable]
    [JsonObject(MemberSerialization.OptIn)]
    [DataContract()]
    public class EntityFixedNameMultiExtendAbleWithTypeBase : EntityFixedNameMultiExtendAbleBase
    {
        /// <summary>
        /// 内部扩展对像类型标识
        /// </summary>
        [DisplayName("内部扩展对像类型标识")]
        [Category("扩展数据")]
        [Browsable(false)]
        [DBField(100)]
        public virtual String fInnerExtendObjectType
        {
            get
            {
                return mInnerExtendObjectType;
            }
            set
            {
                mInnerExtendObjectType = value;
            }
        }
    }
}
