/*
 * Tags a property, possibly several times, with names that group it into named update sets; the
 * attribute is inherited.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 多次更新特征
    /// </summary>
    [AttributeUsage(AttributeTargets.Property, Inherited =true,  AllowMultiple=true)]
    public class DBUpdateMultiAttribute : Attribute
    {
        /// <summary>
        /// 不同的多次更新功能，以同一个名称进行子集更新
        /// </summary>
        public string mMultiUpdateName = String.Empty;

        /// <summary>
        /// Without a name, mMultiUpdateName stays the empty string.
        /// </summary>
        public DBUpdateMultiAttribute() { }

        /// <summary>
        /// 命名更新
        /// </summary>
        /// <param name="pMultiUpdateName"></param>
        public DBUpdateMultiAttribute(string pMultiUpdateName)
        {
            mMultiUpdateName = pMultiUpdateName;
        }
    }
}
