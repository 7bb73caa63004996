/*
 * Declares an attribute naming a uniqueness group that a property or field can join several times.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{

    [AttributeUsage(System.AttributeTargets.Property|AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBUniqueAttribute : Attribute
    {

        /// <summary>
        /// 唯一性验证名称
        /// </summary>
        public string mUniqueName = "";

        /// <summary>
        /// 构造器
        /// </summary>
        public DBUniqueAttribute()
        {
        }

        /// <summary>
        /// 构造器
        /// </summary>
        public DBUniqueAttribute(string pUniqueName)
        {
            // The parameterless constructor skips this, leaving mUniqueName as the empty string.
            mUniqueName = pUniqueName;
        }
    }
}
