/*
 * Declares an attribute naming a read subset that a property or field can join, several times
 * over, with one name per attribute instance.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{

    [AttributeUsage(System.AttributeTargets.Property|AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBReadSubsetAttribute : Attribute
    {

        /// <summary>
        /// 字段输出名
        /// </summary>
        public string mSubsetName = "";

        /// <summary>
        /// 构造器
        /// </summary>
        public DBReadSubsetAttribute(string pSubsetName)
        {
            mSubsetName = pSubsetName;
        }

    }
}
