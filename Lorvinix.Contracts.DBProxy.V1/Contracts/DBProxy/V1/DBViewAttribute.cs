/*
 * Declares view metadata for a class or struct, a name and a description. Its fields and
 * constructors mirror the first two DBTableAttribute forms, without the join or naming flags.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    [AttributeUsage(System.AttributeTargets.Class|AttributeTargets.Struct, Inherited = true, AllowMultiple = false)]
    public class DBViewAttribute : Attribute
    {
        /// <summary>
        /// 表名
        /// </summary>
        public string mTableName = string.Empty;

        public string mTableDesction = string.Empty;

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
