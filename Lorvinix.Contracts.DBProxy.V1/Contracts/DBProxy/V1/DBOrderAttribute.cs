/*
 * Declares an ordering attribute for a property or field that holds a direction and a byte
 * priority, with constructors covering each mix of the two.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{

    /// <summary>
    /// 排序
    /// </summary>
    [AttributeUsage(System.AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class DBOrderAttribute : Attribute
    {
        /// <summary>
        /// Every constructor without a pASC argument sets this to true, so ascending is the
        /// default.
        /// </summary>
        public bool mASC { get; set; }

        /// <summary>
        /// 排序优先级权重值
        /// 值越小，优先级越高
        /// </summary>
        public byte mIndex { get; set; }

        /// <summary>
        /// 构造器
        /// </summary>
        public DBOrderAttribute()
        {
            mASC = true;
        }

        /// <summary>
        /// 构造器
        /// </summary>
        public DBOrderAttribute(bool pASC)
        {
            mASC = pASC;
        }

        /// <summary>
        /// 构造器
        /// </summary>
        public DBOrderAttribute(bool pASC, byte pIndex)
        {
            mASC = pASC;
            mIndex = pIndex;
        }


        /// <summary>
        /// 构造器
        /// </summary>
        public DBOrderAttribute(byte pIndex)
        {
            // Constructors that skip the index leave mIndex at the byte default 0, the smallest
            // value and so the highest priority.
            mASC = true;
            mIndex = pIndex;
        }
    }
}
