/*
 * Declares an attribute naming an update subset, repeatable on a property; its only constructor
 * requires the name.
 */
using System;

namespace Lorvinix.Contracts.DBProxy.V1
{

    [AttributeUsage(System.AttributeTargets.Property, Inherited = true, AllowMultiple = true)]
    public class DBUpdateSubsetAttribute:Attribute
    {
        public string mSubsetUpdateName = string.Empty;

        public DBUpdateSubsetAttribute(string pSubsetUpdateName)
        {
            mSubsetUpdateName = pSubsetUpdateName;
        }
    }
}
