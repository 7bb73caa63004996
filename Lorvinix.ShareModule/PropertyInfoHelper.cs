using System;
using System.Reflection;

namespace Lorvinix.ShareModule
{
    public class PropertyInfoHelper
    {
        public static void writePropertyValue(PropertyInfo pInfo, object pDataObject, object pValue, int? pIndex)
        {
            // A null index means a plain property; otherwise the single integer indexes an
            // indexer.
            object[] index = pIndex == null ? null : new object[] { pIndex };

            // Converts the value to the property's numeric or Boolean type so reflection does not
            // reject, say, an Int64 for an Int32 property. Nullable properties receive null as is,
            // Convert turns null into 0 or false for the others, and out-of-range values throw
            // OverflowException.
            if (pValue == null && Nullable.GetUnderlyingType(pInfo.PropertyType) != null)
                pInfo.SetValue(pDataObject, null, index);
            else if (pInfo.PropertyType == typeof(Double) || pInfo.PropertyType == typeof(Double?))
                pInfo.SetValue(pDataObject, Convert.ToDouble(pValue), index);
            else if (pInfo.PropertyType == typeof(Single) || pInfo.PropertyType == typeof(Single?))
                pInfo.SetValue(pDataObject, Convert.ToSingle(pValue), index);
            else if (pInfo.PropertyType == typeof(Int16) || pInfo.PropertyType == typeof(Int16?))
                pInfo.SetValue(pDataObject, Convert.ToInt16(pValue), index);
            else if (pInfo.PropertyType == typeof(UInt16) || pInfo.PropertyType == typeof(UInt16?))
                pInfo.SetValue(pDataObject, Convert.ToUInt16(pValue), index);
            else if (pInfo.PropertyType == typeof(UInt32) || pInfo.PropertyType == typeof(UInt32?))
                pInfo.SetValue(pDataObject, Convert.ToUInt32(pValue), index);
            else if (pInfo.PropertyType == typeof(Int32) || pInfo.PropertyType == typeof(Int32?))
                pInfo.SetValue(pDataObject, Convert.ToInt32(pValue), index);
            else if (pInfo.PropertyType == typeof(Boolean) || pInfo.PropertyType == typeof(Boolean?))
                pInfo.SetValue(pDataObject, Convert.ToBoolean(pValue), index);
            else if (pInfo.PropertyType == typeof(Decimal) || pInfo.PropertyType == typeof(Decimal?))
                pInfo.SetValue(pDataObject, Convert.ToDecimal(pValue), index);
            else
                pInfo.SetValue(pDataObject, pValue, index);
        }
    }
}
