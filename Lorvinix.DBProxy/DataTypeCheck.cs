/*
 * Static type tests that sort a value or a Type into text, number, date, binary, enum, list, null
 * or a database function call. Most checks are plain is tests on the runtime type, so a null
 * argument makes them return false, while IsNull and isAnyNull detect null and DBNull.
 * getTypeLength maps a CLR type to a fixed column size after unwrapping Nullable and enum types.
 */
using System;
using System.Collections.Generic;
using System.Text;
namespace Lorvinix.DBProxy
{
    public class DataTypeCheck
    {
        public static bool isDateTime(object objCheck)
        {
            if (objCheck is DateTime)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Treats a string as a function call when a ( appears after the first character but not as
        /// the last one, and the string ends with ). Example: getDate() has ( at index 7 of 9
        /// characters, so it passes, while () and a( fail.
        /// </summary>
        public static bool isDBFunction(object pValue)
        { 
            if (pValue is string)
            {
                string vStr = pValue as string;
                int vIndex = vStr.IndexOf("(");
                if (vIndex > 0 && vIndex < vStr.Length - 1)
                {
                    if (vStr.EndsWith(")"))
                    {
                        return true;
                    }
                }
            }
            return false;
        }

        /// <summary>
        /// Matches only the exact DateTime type, so Nullable&lt;DateTime&gt; returns false.
        /// </summary>
        public static bool isDateTime(Type pType)
        {
            if (pType == typeof(System.DateTime))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 检查objCheck是否为字符类型(char,string)
        /// </summary>
        /// <param name="objCheck">为当前需要检查的对象</param>
        /// <returns>true 代表对象是字符类型,false 代表对象不是字符类型</returns>
        public static bool IsString(object objCheck)
        {
            // A StringBuilder counts as text as well as char and string.
            if (objCheck is char || objCheck is string || objCheck is System.Text.StringBuilder)
            {
                return true;
            }
            return false;
        }

        public static bool isGuid(object obj)
        {
            return obj is System.Guid;
        }

        /// <summary>
        /// 检查objCheck是否为数值类型(包涵Int,Float,Money)
        /// </summary>
        /// <param name="objCheck">为当前需要检查的对象</param>
        /// <returns>true 代表对象是数值类型,false 代表对象不是数值类型</returns>
        public static bool IsNumeric(object objCheck)
        {
            // A value counts as numeric when any of the integer, floating-point or decimal checks
            // accepts it, so byte and IntPtr qualify but a boxed enum value does not.
            if (IsInt(objCheck) || IsFloat(objCheck) || IsMoney(objCheck))
            {
                return true;
            }
            return false;
        }
        public static bool isBool(object obj)
        {
            if (obj is bool)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Matches only typeof(bool), so Nullable&lt;bool&gt; returns false.
        /// </summary>
        public static bool isBool(Type pType)
        {
            if (pType == typeof(bool))
            {
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// 检查objCheck是否为NULL类型
        /// </summary>
        /// <param name="objCheck">为当前需要检查的对象</param>
        /// <returns>true 代表对象是NULL类型,false 代表对象不是NULL类型</returns>
        public static bool IsNull(object objCheck)
        {
            if (objCheck == null)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 检查objCheck是否为DBNull类型
        /// </summary>
        /// <param name="objCheck">为当前需要检查的对象</param>
        /// <returns>true 代表对象是DBNull类型,false 代表对象不是DBNull类型</returns>
        public static bool IsDBNull(object objCheck)
        {
            if (Convert.IsDBNull(objCheck))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 检查参数是否为DBNull或者Null
        /// </summary>
        /// <param name="objCheck"></param>
        /// <returns></returns>
        public static bool isAnyNull(object objCheck)
        {
            return IsNull(objCheck) || IsDBNull(objCheck);
             
        }

        /// <summary>
        /// 检查objCheck是否为二进制类型，如byte,byte[],SqlBinary
        /// </summary>
        /// <param name="objCheck">为当前需要检查的对象</param>
        /// <returns>true 代表对象是二进制类型,false 代表对象不是二进制类型</returns>
        public static bool isBinary(object objCheck)
        {
            // A single byte passes both this check and IsInt.
            if (objCheck is byte || objCheck is byte[] || objCheck is System.Data.SqlTypes.SqlBinary)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 检查pType是否为二进制类型，如byte,byte[]
        /// </summary>
        /// <param name="pType">为当前需要检查的类型</param>
        /// <returns>true 代表类型是二进制类型,false 代表类型不是二进制类型</returns>
        public static bool isBinary(Type pType)
        {
            // Unlike the object overload, this one does not recognise SqlBinary.
            if (pType == typeof(byte) || pType == typeof(byte[]))
            {
                return true;
            }
            else
                return false;
        }

        /// <summary>
        /// 检查objCheck是否为整型
        /// </summary>
        /// <param name="objCheck">为当前需要检查的对象</param>
        /// <returns>true 代表对象是数字类型,false 代表对象不是数字类型</returns>
        public static bool IsInt(object objCheck)
        {
            // Covers signed and unsigned widths plus IntPtr and UIntPtr; char, bool and enum
            // values are not counted.
            if (objCheck is Int16 || objCheck is Int32 || objCheck is Int64 ||
                 objCheck is IntPtr || objCheck is UInt16 || objCheck is UInt32 ||
                 objCheck is UInt64 || objCheck is UIntPtr || objCheck is Byte || objCheck is SByte)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 是否是枚举类型
        /// </summary>
        /// <param name="objCheck"></param>
        /// <returns></returns>
        public static bool isEnum(Object objCheck)
        {
            // Any boxed enum value passes, and a null reference does not.
            if (objCheck is System.Enum)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// 检查objCheck是否为浮点型(单精度或双精度)
        /// </summary>
        /// <param name="objCheck">为当前需要检查的对象</param>
        /// <returns>true 代表对象是浮点类型,false 代表对象不是浮点类型</returns>
        public static bool IsFloat(object objCheck)
        {
            // Decimal is not counted here; IsMoney covers it.
            if (objCheck is Single || objCheck is Double)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 检查objCheck是否为Decimal类型
        /// </summary> 
        public static bool IsMoney(object objCheck)
        {
            if (objCheck is Decimal)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 判断一下对象是不是列表
        /// </summary>
        /// <param name="pCheck"></param>
        /// <returns></returns>
        public static bool IsList(object pCheck)
        {
            // A string is IEnumerable but a single value, so it is not a list; the IList branch is
            // already covered by the first test.
            if (pCheck is System.Collections.IEnumerable && !(pCheck is string))
            {
                return true;
            }
            else if (pCheck is System.Collections.IList)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 类型对应的SQL Server字段长度 (the column size of the matching SQL Server type, as the
        /// export configuration shows it); text gets 50.
        /// </summary>
        public static int getTypeLength(Type pType)
        {
            // Unwraps Nullable first and then an enum's underlying type, so int? and an enum
            // backed by Int32 both give 4.
            Type vType = Nullable.GetUnderlyingType(pType) ?? pType;
            if (vType.IsEnum) vType = Enum.GetUnderlyingType(vType);
            // Char is not listed, so it falls through to 50 along with string and other types.
            // Guid has TypeCode.Object and needs the separate check below for 16.
            switch (Type.GetTypeCode(vType))
            {
                case TypeCode.Boolean:
                case TypeCode.Byte:
                case TypeCode.SByte: return 1;
                case TypeCode.Int16:
                case TypeCode.UInt16: return 2;
                case TypeCode.Int32:
                case TypeCode.UInt32:
                case TypeCode.Single: return 4;
                case TypeCode.Int64:
                case TypeCode.UInt64:
                case TypeCode.Double:
                case TypeCode.DateTime: return 8;
                case TypeCode.Decimal: return 9;
            }
            if (vType == typeof(Guid)) return 16;
            return 50;
        }
    }
}
