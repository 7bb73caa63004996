using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 标记一个属性是创建数据库器Creator属性
    /// 本属性不会在Select语句中输出
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple =true)]
    public class DBDataCreatorAttribute : System.Attribute
    {
        /// <summary>
        /// 构造函数
        /// </summary>
        public DBDataCreatorAttribute()
        {
        }
    }
}
