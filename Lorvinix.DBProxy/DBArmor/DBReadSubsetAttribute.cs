/*
 * Tags a property or field with a subset name; a member may carry several, one for each subset.
 */
using System;

namespace Lorvinix.DBProxy.DBArmor
{
    [AttributeUsage(AttributeTargets.Property | AttributeTargets.Field, Inherited = true, AllowMultiple = true)]
    public class DBReadSubsetAttribute : Attribute
    {
        public string mSubsetName = "";
        public DBReadSubsetAttribute(string pSubsetName)
        {
            mSubsetName = pSubsetName;
        }
    }
}
