using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 标识一个属性是唯一的，用户表中拥以为NonPK不可以重复这个属性是用来判断时当做什么用的
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBUniqueAttribute : System.Attribute
    {
        /// <summary>
        ///构造函数
        /// </summary>
        public DBUniqueAttribute()
        {
        }
    }
}
