/*
 * Marker attribute for properties or fields, inherited, at most one per member; mInnerExtend
 * carries it.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    ///<summary>
    ///这个是用来标记不能被修改的属性
    ///</summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class EntityInternalInfoAttribute : Attribute
    {
        public EntityInternalInfoAttribute()
        {
        }
    }
}
