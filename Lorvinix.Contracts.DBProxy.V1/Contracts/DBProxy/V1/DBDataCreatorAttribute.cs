/*
 * Declares a marker attribute with no data, placed on properties or fields, repeatable and
 * inherited.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// 初始化随机数据Attribute
    /// </summary>
    [AttributeUsage(System.AttributeTargets.Property|AttributeTargets.Field , Inherited = true, AllowMultiple = true)]
    public class DBDataCreatorAttribute: Attribute
    {
        public DBDataCreatorAttribute()
        {

        }
    }
}
