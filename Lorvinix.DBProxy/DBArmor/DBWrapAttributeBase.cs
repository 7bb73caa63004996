/*
 * Attributes that mark entity properties or fields for sort order, query conditions, indexing, and
 * membership in multi-row or subset updates. Each one only stores its constructor arguments in
 * public members for other code to read. DBConditionAttribute and the two update attributes allow
 * several instances on one member, so a single property can belong to several named conditions or
 * update groups.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 自动化数据包装 标记属性基础类，和对应Class包装类和属性包装
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | System.AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class DBOrderAttribute : System.Attribute
    {
        public bool mASC { get; set; }
        public byte mIndex { get; set; }
        /// <summary>
        /// Ascending by default; mIndex keeps its default of 0.
        /// </summary>
        public DBOrderAttribute()
        {
            mASC = true;
        }
        /// <summary>
        /// Sets only the direction, so mIndex stays 0.
        /// </summary>
        public DBOrderAttribute(bool pASC)
        {
            mASC = pASC;
        }

        public DBOrderAttribute(bool pASC, byte pIndex)
        {
            mASC = pASC;
            mIndex = pIndex;
        }
        /// <summary>
        /// Chains to the parameterless constructor, so the direction stays ascending while the
        /// index is set.
        /// </summary>
        public DBOrderAttribute(byte pIndex)
            : this()
        {
            mIndex = pIndex;
        }
    }
    [AttributeUsage(AttributeTargets.Property | System.AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBConditionAttribute : System.Attribute
    {
        /// <summary>
        /// Defaults are an empty name, Equal and an empty value; each constructor overrides only
        /// the members it takes.
        /// </summary>
        public string mConditionName = "";
        public CompareType mCompareType = CompareType.Equal;
        public string mValue = string.Empty;

        public DBConditionAttribute(string pConditionName)
        {
            mConditionName = pConditionName;
        }
        public DBConditionAttribute(string pConditionName, CompareType pCompareType)
        {
            mConditionName = pConditionName;
            mCompareType = pCompareType;
        }
        public DBConditionAttribute(string pConditionName, string pValue)
        {
            mConditionName = pConditionName;
            mValue = pValue;
        }
        public DBConditionAttribute(string pConditionName, CompareType pCompareType, string pValue)
        {
            mConditionName = pConditionName;
            mCompareType = pCompareType;
            mValue = pValue;
        }
    }
    [AttributeUsage(AttributeTargets.Property, Inherited = true, AllowMultiple = false)]
    public class DBIndexAttribute : System.Attribute
    {
        public bool mASC { get; set; }
        /// <summary>
        /// Ascending unless false is passed.
        /// </summary>
        public DBIndexAttribute()
        {
            mASC = true;
        }
        public DBIndexAttribute(bool pASC)
        {
            mASC = pASC;
        }
    }
    [AttributeUsage(AttributeTargets.Property, Inherited = true, AllowMultiple = true)]
    public class DBUpdateMultiAttribute : System.Attribute
    {
        /// <summary>
        /// Remains empty when the parameterless constructor is used.
        /// </summary>
        public string mMultiUpdateName = string.Empty;

        public DBUpdateMultiAttribute()
        {

        }
        public DBUpdateMultiAttribute(string pMultiUpdateName)
        {
            mMultiUpdateName = pMultiUpdateName;
        }

    }
    [AttributeUsage(AttributeTargets.Property, Inherited = true, AllowMultiple = true)]
    public class DBUpdateSubsetAttribute : System.Attribute
    {
        public string mSubsetUpdateName = string.Empty;
        public DBUpdateSubsetAttribute(string pSubsetUpdateName)
        {
            mSubsetUpdateName = pSubsetUpdateName;
        }
    }
}
