/*
 * Tags a property, possibly several times, with a named update that controls how its subset is
 * updated; derived classes inherit it.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 针对某个属性，控制其子集的更新
    /// </summary>
    [AttributeUsage(AttributeTargets.Property, AllowMultiple = true, Inherited = true)]
    public class DBUpdateSubsetAttribute : Attribute
    {
        /// <summary>
        /// 子集更新名称
        /// </summary>
        public string mSubsetUpdateName = String.Empty;

        /// <summary>
        /// 构造函数，参数为命名更新的名称
        /// </summary>
        /// <param name="pSubsetUpdateName"></param>
        public DBUpdateSubsetAttribute(string pSubsetUpdateName)
        {
            // The name is stored as passed, null included.
            mSubsetUpdateName = pSubsetUpdateName;
        }
    }
}
