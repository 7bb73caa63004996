/*
 * Declares a marker attribute with no data that a property or field can carry at most once.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// 键值注释
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = false)]
    public class DBKeyAttribute : Attribute
    {

        public DBKeyAttribute()
        {
        }
    }
}
