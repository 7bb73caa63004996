/*
 * Declares an attribute that a class or struct can carry several times, each instance pairing a
 * linked Type with a description.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{
    /// <summary>
    /// 标记操作关联
    /// </summary>
    [AttributeUsage(System.AttributeTargets.Class|AttributeTargets.Struct, Inherited = true, AllowMultiple = true)]
    public class DBLinkAttribute : Attribute
    {

        /// <summary>
        /// 关联类型
        /// </summary>
        public Type mLinkType;

        /// <summary>
        /// 关联描述信息
        /// </summary>
        public string mLinkDescription = string.Empty;

        /// <summary>
        /// 构造器
        /// </summary>
        public DBLinkAttribute(Type pLinkType, string pDescription)
        {
            // Values are stored as given, so a null pDescription replaces the empty-string
            // default.
            mLinkDescription = pDescription;
            mLinkType = pLinkType;
        }
    }
}
