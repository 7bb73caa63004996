using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 这是一个视图特性，类为视图
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, Inherited = true, AllowMultiple = false)]
    public class DBViewAttribute : System.Attribute
    {
        /// <summary>
        /// 视图名称
        /// </summary>
        public string mTableName = string.Empty;
        /// <summary>
        /// 视图描述
        /// </summary>
        public string mTableDesction = string.Empty;

        /// <summary>
        /// 构造函数
        /// </summary>
        public DBViewAttribute() { }

        /// <summary>
        /// 构造函数
        /// </summary>
        public DBViewAttribute(string pTableName, string pTableDesction = "")
        { mTableName = pTableName; mTableDesction = pTableDesction; }
    }
}
