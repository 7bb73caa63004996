/*
 * Property or field attribute carrying a unique-index name; AllowMultiple lets one member sit in
 * several named groups.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 注意此属性应用到客户端，然后同步一下时候应用到服务端，然后重新生成数据层
    /// 用来标识唯一索引
    /// 此索引和主键不一样，主键在复制表时被没收？
    /// 如果只是拷贝数据则不需要打开注释
    /// 2011-11-21
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBUniqueAttribute : Attribute
    {
        public string mUniqueName = "";
        /// <summary>
        /// Leaves mUniqueName at its initial empty value.
        /// </summary>
        public DBUniqueAttribute()
        {
        }
        public DBUniqueAttribute(string pUniqueName)
        {
            mUniqueName = pUniqueName;
        }
    }
}
