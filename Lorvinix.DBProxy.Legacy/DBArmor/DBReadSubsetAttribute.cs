/*
 * Marks a property or field with a subset name stored as given in mSubsetName; AllowMultiple lets
 * one member carry several subset names.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    /// <summary>
    /// 标记一个属性或字段是RedSubset特性，它将在GetAll（带子集名称）方法中使用
    /// </summary>
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBReadSubsetAttribute : System.Attribute
    {
        /// <summary>
        /// 子集，过滤会执行的GetAll，可以在数据集中分离出数据
        /// 自集由使用此属性的索引构成
        /// </summary>
        public string mSubsetName = "";

        /// <summary>
        /// 构造函数
        /// </summary>
        /// <param name="pSubsetName">反子集名称</param>
        public DBReadSubsetAttribute(string pSubsetName)
        {
            mSubsetName = pSubsetName;
        }
    }
}
