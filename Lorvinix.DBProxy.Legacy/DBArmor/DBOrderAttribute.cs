/*
 * Marks one property or field as a sort key, with a direction (ascending by default) and a byte
 * position among several keys.
 */
using System;
using System.Data;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 排序标识，用以生成排序
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class DBOrderAttribute : Attribute
    {
        /// <summary>
        /// 默认为升序
        /// </summary>
        public bool mASC { get; set; }
        /// <summary>
        /// 排序顺序
        /// </summary>
        public byte mIndex { get; set; }

        public DBOrderAttribute()
        {
            mASC = true;
        }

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
        /// Chains to the parameterless constructor, so DBOrder(2) gives ascending order at position
        /// 2.
        /// </summary>
        public DBOrderAttribute(byte pIndex)
            : this()
        {
            mIndex = pIndex;
        }
    }
}
