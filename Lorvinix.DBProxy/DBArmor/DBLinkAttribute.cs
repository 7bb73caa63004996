/*
 * Class or struct attribute pairing a linked Type with a description; since AllowMultiple is true,
 * one type can list several links.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 用来标记表，获和取引用类型
    /// </summary>
    [AttributeUsage(AttributeTargets.Class | AttributeTargets.Struct, Inherited = true, AllowMultiple = true)]
    public class DBLinkAttribute : Attribute
    {
        public Type mLinkType;
        public String mLinkDescription = string.Empty;
        public DBLinkAttribute(Type pLinkType, String pDescription)
        {
            mLinkDescription = pDescription;
            mLinkType = pLinkType;
        }
    }
}
