using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// 数据库表字段属性
    /// </summary>
    [AttributeUsage(AttributeTargets.Property,Inherited = true,AllowMultiple = false)]
    public class DBIndexAttribute : Attribute
    {
        /// <summary>
        /// 是升序
        /// </summary>
        public bool mASC { get; set; }

        /// <summary>
        /// 构造器
        /// </summary>
        public DBIndexAttribute()
        {
            // The parameterless form sorts ascending, while the property default alone would be
            // false.
            mASC = true;
        }

        /// <summary>
        /// 构造器
        /// </summary>
        public DBIndexAttribute(bool pASC)
        {
            // One index per property; there is no ordering weight, unlike DBOrderAttribute.
            mASC = pASC;
        }
    }
}
