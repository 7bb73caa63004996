/*
 * Declares an attribute naming a multi-update group for a property, repeatable per property.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// Unlike the condition and unique attributes, this one targets properties only, not fields.
    /// </summary>
    [AttributeUsage(System.AttributeTargets.Property, Inherited = true, AllowMultiple = true)]
    public class DBUpdateMultiAttribute : Attribute
    {
        /// <summary>
        /// 多次修改条件
        /// </summary>
        public string mMultiUpdateName = string.Empty;


        /// <summary>
        ///构造器
        /// </summary>
        public DBUpdateMultiAttribute()
        {
        }

        /// <summary>
        ///构造器
        /// </summary>
        public DBUpdateMultiAttribute(string pMultiUpdateName)
        {
            mMultiUpdateName = pMultiUpdateName;
        }
    }
}
