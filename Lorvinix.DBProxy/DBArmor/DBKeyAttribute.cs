/*
 * Data-free marker attribute for a property or field; it is inherited, at most one per member.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class DBKeyAttribute : Attribute
    {
        public DBKeyAttribute()
        {
        }
    }
}
