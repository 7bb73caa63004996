/*
 * Declares an attribute that names a condition on a property or field and carries a CompareType
 * and a default value string. Its four constructors fill the name plus any mix of the other two,
 * leaving CompareType.Equal and an empty mValue when they are omitted.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{

    /// <summary>
    /// AllowMultiple is true, so one member can carry several conditions, for example one with
    /// CompareType.BigAndEqual and one with SmallAndEqual to express a range.
    /// </summary>
    [AttributeUsage(System.AttributeTargets.Property|AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBConditionAttribute : Attribute
    {

        /// <summary>
        /// 字段输出名
        /// </summary>
        public string mConditionName = "";

        /// <summary>
        /// 比较方式
        /// </summary>
        public CompareType mCompareType = CompareType.Equal;

        /// <summary>
        /// 默认值
        /// </summary>
        public string mValue= string.Empty;


        /// <summary>
        /// 构造器1
        /// </summary>
        public DBConditionAttribute(string pConditionName)
        {
            mConditionName = pConditionName;
        }

        /// <summary>
        /// 构造器2
        /// </summary>
        public DBConditionAttribute(string pConditionName, CompareType pCompareType)
        {
            mConditionName = pConditionName;
            mCompareType = pCompareType;
        }

        /// <summary>
        /// 构造器3
        /// </summary>
        public DBConditionAttribute(string pConditionName, string pValue)
        {
            mConditionName = pConditionName;
            mValue = pValue;
        }

        /// <summary>
        /// 构造器4
        /// </summary>
        public DBConditionAttribute(string pConditionName, CompareType pCompareType, string pValue)
        {
            mConditionName = pConditionName;
            mCompareType = pCompareType;
            mValue = pValue;
        }


    }
}
