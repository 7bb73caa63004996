/*
 * Marker attribute with no data, for properties or fields; it is inherited, and one member may
 * carry it several times.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 2015-05-27
    /// 标记字段，当增加或修改时，默认为当前数据
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBDataCreatorAttribute : Attribute
    {
        public DBDataCreatorAttribute()
        {
        }
    }
}
