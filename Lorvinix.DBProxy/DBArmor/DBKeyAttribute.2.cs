using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 用于标记Entityt类型当中的属性是数据表中的主键说明
    /// 使用示例
    /// 私有成员：private int _Id =0;
    /// 公共属性：[DBKey()]
    ///           public int Id{
    ///             get{
    ///                 return this._Id;
    ///             }
    ///             set{
    ///                 this._Id=value;
    ///             }
    ///           }
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field ,Inherited=true, AllowMultiple=true)]
    public class DBKeyAttribute : Attribute
    {
    }
}
