/*
 * Writes a value into an object's property by reflection: numeric and bool properties, plain or
 * nullable, get the value converted with the matching Convert method first, and an optional single
 * index is passed through to SetValue.
 */
using Microsoft.VisualBasic;
using System;
using System.Diagnostics.CodeAnalysis;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Security.Cryptography;

namespace Lorvinix.Helper.VB
{
    [SuppressMessage("ReSharper", "InconsistentNaming")]
    public class PropertyInfoHelper
    {
        /// <summary>
        /// Converts the value to the property's numeric or bool type before SetValue, because
        /// reflection does not widen or convert. A null index means a plain property, and a value
        /// means a one-element indexer argument.
        /// </summary>
        public static void writePropertyValue(PropertyInfo pInfo, object pDataObject, object pValue, int? pIndex)
        {
            object[] Index;
            // SetValue treats a null index array as a property with no indexer arguments.
            if (pIndex.HasValue)
            {
                Index = new object[] { pIndex.Value };
            }
            else
            {
                Index = null;
            }

            // Only a null for a nullable property is written as null directly; a null for a plain
            // numeric or bool property goes on to Convert, which turns it into 0 or false.
            if (pValue == null && Nullable.GetUnderlyingType(pInfo.PropertyType) != null)
            {
                pInfo.SetValue(pDataObject, null, Index);
            }
            else if (pInfo.PropertyType == typeof(double) || pInfo.PropertyType == typeof(double?))
            {
                // For example, an int 5 for a double? property is stored as 5.0, and a string such
                // as "2.5" is parsed under the current culture.
                pInfo.SetValue(pDataObject, Convert.ToDouble(pValue), Index);
            }
            else if (pInfo.PropertyType == typeof(float) || pInfo.PropertyType == typeof(float?))
            {

                pInfo.SetValue(pDataObject, Convert.ToSingle(pValue), Index);
            }
            else if (pInfo.PropertyType == typeof(short) || pInfo.PropertyType == typeof(short?))
            {

                pInfo.SetValue(pDataObject, Convert.ToInt16(pValue), Index);
            }
            else if (pInfo.PropertyType == typeof(ushort) || pInfo.PropertyType == typeof(ushort?))
            {

                // Negative input throws OverflowException here and in the uint branch.
                pInfo.SetValue(pDataObject, Convert.ToUInt16(pValue), Index);
            }
            else if (pInfo.PropertyType == typeof(uint) || pInfo.PropertyType == typeof(uint?))
            {

                pInfo.SetValue(pDataObject, Convert.ToUInt32(pValue), Index);
            }
            else if (pInfo.PropertyType == typeof(int) || pInfo.PropertyType == typeof(int?))
            {

                // Convert.ToInt32 rounds halves to even, so 2.5 becomes 2; values outside the int
                // range throw OverflowException to the caller.
                pInfo.SetValue(pDataObject, Convert.ToInt32(pValue), Index);
            }
            else if (pInfo.PropertyType == typeof(bool) || pInfo.PropertyType == typeof(bool?))
            {

                // Numbers convert by being nonzero, while strings must read "True" or "False" in
                // any case, so "1" throws FormatException.
                pInfo.SetValue(pDataObject, Convert.ToBoolean(pValue), Index);
            }
            else if (pInfo.PropertyType == typeof(decimal) || pInfo.PropertyType == typeof(decimal?))
            {

                pInfo.SetValue(pDataObject, Convert.ToDecimal(pValue), Index);
            }
            else
            {
                // Other types are passed through unchanged, so the value must already match the
                // property type.
                pInfo.SetValue(pDataObject, pValue, Index);
            }
        }
    }
}
