/*
 * A Description attribute that also carries a language tag; since AllowMultiple is true, one
 * member can have several descriptions, one per language.
 */
using System;
using System.ComponentModel;
using System.Linq;

namespace Lorvinix.Contracts.Share
{
    /// <summary>
    /// 多语言特性Attribute
    /// </summary>
    [AttributeUsage(AttributeTargets.All, Inherited = true, AllowMultiple = true)]
    public class LangueDescriptionAttribute : DescriptionAttribute
    {

        public LangueDescriptionAttribute(string pDescription) : base(pDescription) {
            // With no language given, mLanguage is the empty string rather than null.
            mLanguage = string.Empty;
        }

        public LangueDescriptionAttribute(string pLanguage,string pDescription) : base(pDescription) { 
            mLanguage = pLanguage;
        }

        public string mLanguage { get; set; }
    }
}
