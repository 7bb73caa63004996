/*
 * Class or struct attribute naming a view with an optional description, shaped like
 * DBTableAttribute's name and description constructors but with no join or original-value options;
 * one per type.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// Db视图的操作，与DBTable相识的功能
    /// 2011-08-16 Add
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, Inherited = true, AllowMultiple = false)]
    public class DBViewAttribute : Attribute
    {
        public string mTableName = string.Empty;
        public string mTableDesction = string.Empty;
        //这里的pTableName是调用此特性类时赋值，而不是调用此特性类的类赋值
        public DBViewAttribute()
        {
        }
        public DBViewAttribute(string pTableName, string pTableDesction = "")
        {
            mTableName = pTableName;
            mTableDesction = pTableDesction;
        }
    }
}
