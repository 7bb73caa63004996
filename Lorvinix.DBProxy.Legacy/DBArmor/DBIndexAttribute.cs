/*
 * Marks a single property as indexed and records its sort direction, which is ascending unless
 * false is passed.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 索引标识
    /// </summary>
    [AttributeUsage(AttributeTargets.Property, Inherited = true, AllowMultiple = false)]
    public class DBIndexAttribute : Attribute
    {
        /// <summary>
        /// 默认为升序
        /// </summary>
        public bool mASC { get; set; }

        public DBIndexAttribute()
        {
            mASC = true;
        }

        public DBIndexAttribute(bool pASC)
        {
            mASC = pASC;
        }
        
    }
}
