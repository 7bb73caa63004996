/*
 * Class or struct attribute naming a table, with an optional description, a parent-join flag, a
 * join target and an original-value flag; one per type, inherited. Each constructor fills a
 * different slice of these fields and leaves the rest at their defaults: no parent join,
 * innerJoin, original value off.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 特性类用来标记表名
    /// 2012-05-16 重新整理成新特性
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, Inherited = true, AllowMultiple = false)]
    public class DBTableAttribute : Attribute
    {
        public string mTableName = string.Empty;
        public string mTableDesction = string.Empty;
        //2016-09-09
        public bool mJoinParent = false;
        //2016-09-09
        public EMJoinTarget mJoinTarget = EMJoinTarget.innerJoin;
        //2016-10-25
        public bool mUseOriginalValue = false;

        //这里的pTableName是调用此特性类时赋值，而不是调用此特性类的类赋值
        public DBTableAttribute()
        {
        }
        /// <summary>
        /// A call such as ("T", true) cannot bind here, since a bool is not a string, and goes to
        /// the next overload.
        /// </summary>
        public DBTableAttribute(string pTableName, string pTableDesction = "")
        {
            mTableName = pTableName;
            mTableDesction = pTableDesction;
        }
        public DBTableAttribute(string pTableName, bool pUseOriginalValue, string pTableDesction = "")
        {
            mTableName = pTableName;
            mUseOriginalValue = pUseOriginalValue;
            mTableDesction = pTableDesction;
        }
        /// <summary>
        /// With this overload the description cannot be given and stays empty.
        /// </summary>
        public DBTableAttribute(string pTableName, bool pUseOriginalValue, bool pJoinParent, EMJoinTarget pJoinTarget = EMJoinTarget.innerJoin)
        {
            mTableName = pTableName;
            mUseOriginalValue = pUseOriginalValue;
            mJoinParent = pJoinParent;
            mJoinTarget = pJoinTarget;
        }
    }
}
