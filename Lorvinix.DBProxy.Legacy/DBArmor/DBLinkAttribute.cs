/*
 * Attaches to a class or struct, possibly several times, a related type plus a text describing the
 * relation, for code that reads these attributes to follow links between data types.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 结构体或者类的关系链接属性
    /// </summary>
    [AttributeUsage(AttributeTargets.Struct | AttributeTargets.Class, Inherited = true, AllowMultiple = true)]
    public class DBLinkAttribute : Attribute
    {
        /// <summary>
        /// The related type, stored as passed; the constructor does not check it for null.
        /// </summary>
        public Type mLinkType;

        /// <summary>
        /// 数据链接说明
        /// </summary>
        public string mLinkDescription = String.Empty;

        /// <summary>
        /// 数据关系属性链接
        /// </summary>
        /// <param name="pLinkType"></param>
        /// <param name="pDescription"></param>
        public DBLinkAttribute(System.Type pLinkType, string pDescription)
        {
            mLinkDescription = pDescription;
            mLinkType = pLinkType;
        }
    }

}
