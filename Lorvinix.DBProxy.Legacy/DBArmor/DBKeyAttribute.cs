using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 标识一个字段是否为主键是主键
    /// 并在映射产生CRUG语句时产生where语句
    /// </summary>
    [AttributeUsage(  AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class DBKeyAttribute : System.Attribute
    {
        /// <summary>
        /// 构造函数
        /// </summary>
       public DBKeyAttribute()
       {
       }
    }
}
