/*
 * Reads descriptions attached to enum fields through reflection. One method lists every field
 * carrying an SRDescriptionAttribute; the others choose the LangueDescriptionAttribute whose
 * language code matches the requested one. Each public method throws TypeLoadException for a
 * non-enum type. Both getLanguageDescription overloads find the enum type and hand off to
 * getLanguageDescriptionInner, which does the lookup. Language codes are compared with null
 * treated as empty, so the default "" selects attributes whose mLanguage is null or empty.
 */
namespace Lorvinix.ShareModule
{
    using Lorvinix.Contracts.Share;
    using System;
    using System.Collections.Generic;
    using System.ComponentModel;
    using System.Reflection;


    /// <summary>Provides static methods that are useful when working with enums.</summary>
    public class EnumHelper
    {
        /// <summary>
        /// Returns a list of the values of the enum type T paired with the
        /// descriptions from their SRDescriptionAttribute.
        /// </summary>
        public static List<ValueObject<T>> getValueDescriptionList<T>()
        {
            Type enumType = typeof(T);
            // T is unconstrained, so the enum check can only happen at run time.
            if (!enumType.IsEnum)
            {
                throw new TypeLoadException(
                    string.Format(
                        "[{0}] supports only enumerated types. The currently passed type [{1}] != an enumerated type",
                        "getValueDescriptionList(of T)(1)",
                        enumType.FullName
                    ));
            }

            List<ValueObject<T>> valueList = new List<ValueObject<T>>();

            // Get the Description attribute value for the enum value
            FieldInfo[] fieldInfos = enumType.GetFields();
            // GetFields also returns the enum's instance backing field value__, which carries no
            // description attribute and is therefore dropped by the null check below.
            foreach (FieldInfo fieldInfo in fieldInfos)
            {
                SRDescriptionAttribute attribute = (SRDescriptionAttribute)Attribute.GetCustomAttribute(fieldInfo, typeof(SRDescriptionAttribute), true);
                if (attribute != null)
                {
                    // GetValue ignores its argument for static fields, so passing the Type still
                    // yields the member's value, which is then cast back to T.
                    var oneValueObject = new ValueObject<T>(attribute.Description, (T)fieldInfo.GetValue(enumType));
                    valueList.Add(oneValueObject);
                }
            }

            return valueList;
        }

        /// <summary>
        /// Pass in an enum value to get the language description for it
        /// </summary>
        public static String getLanguageDescription(Enum pEnumValue, string pLanguageCode = "")
        {
            // A null Enum reference gives an empty string instead of an exception.
            if (pEnumValue == null)
            {
                return string.Empty;
            }

            Type type = pEnumValue.GetType();
            return getLanguageDescriptionInner(type, pEnumValue, pLanguageCode);
        }

        /// <summary>
        /// For a reference-type T that is not an enum, the inner method throws TypeLoadException,
        /// because the type check comes first.
        /// </summary>
        public static String getLanguageDescription<T>(T pEnumValue, string pLanguageCode = "")
        {
            Type type = typeof(T);
            return getLanguageDescriptionInner(type, pEnumValue, pLanguageCode);
        }

        private static String getLanguageDescriptionInner(Type pEnumType, object pEnumValue, string pLanguageCode = "")
        {
            if (!pEnumType.IsEnum)
            {
                throw new TypeLoadException("[getLanguageDescription] supports only enumerated types. The currently passed type [" + pEnumType.FullName + "] != an enumerated type");
            }

            // IsEnumDefined only accepts values that match a declared member, so a combined
            // [Flags] value such as 3 built from members 1 and 2 returns an empty string.
            if (pEnumValue == null || !pEnumType.IsEnumDefined(pEnumValue))
            {
                return string.Empty;
            }

            // Get the enum description value
            FieldInfo fi = pEnumType.GetField(pEnumType.GetEnumName(pEnumValue));
            LangueDescriptionAttribute[] attributes = (LangueDescriptionAttribute[])Attribute.GetCustomAttributes(fi, typeof(LangueDescriptionAttribute));
            if (attributes == null || attributes.Length == 0)
            {
                // A field with no language attributes at all throws a plain Exception, while a
                // field whose attributes lack the requested language falls back to its name below.
                throw new Exception(string.Format("Enum value [{0}] has no LangueDescriptionAttribute", pEnumValue));
            }

            // When several attributes share a language code, the first one returned wins.
            foreach (LangueDescriptionAttribute oneAttribute in attributes)
            {
                if ((oneAttribute.mLanguage ?? "") == (pLanguageCode ?? ""))
                {
                    return oneAttribute.Description;
                }
            }

            // Fallback to the member name: a value Red that only has an "en" attribute, asked for
            // "de", returns "Red".
            return pEnumValue.ToString();
        }

        public static List<ValueObject<T>> getLanguageDescriptionList<T>(string pLanguageCode)
        {
            Type enumType = typeof(T);
            if (!enumType.IsEnum)
            {
                throw new TypeLoadException("[getLanguageDescriptionList] supports only enumerated types. The currently passed type [" + enumType.FullName + "] != an enumerated type");
            }

            List<ValueObject<T>> valueList = new List<ValueObject<T>>();

            // Get the Description attribute value for the enum value
            FieldInfo[] fieldInfos = enumType.GetFields();

            foreach (FieldInfo fieldInfo in fieldInfos)
            {
                // Fields without LangueDescriptionAttribute, value__ included, give an empty
                // array, so they add nothing to the list.
                LangueDescriptionAttribute[] attributes = (LangueDescriptionAttribute[])Attribute.GetCustomAttributes(fieldInfo, typeof(LangueDescriptionAttribute));

                foreach (LangueDescriptionAttribute oneAttribute in attributes)
                {
                    if ((oneAttribute.mLanguage ?? "") == (pLanguageCode ?? ""))
                    {
                        // Each matching attribute adds an entry, so two attributes with the same
                        // code on one field give two entries for the same value.
                        var oneValueObject = new ValueObject<T>(oneAttribute.Description, (T)fieldInfo.GetValue(enumType));
                        valueList.Add(oneValueObject);
                    }
                }
            }

            return valueList;
        }
    }
}
