namespace Lorvinix.DBProxy
{
    using System;
	using System.Text;
    using System.Collections;
	using System.Collections.Generic;
	using System.Data.SqlTypes;
	using System.Data;

	/// <summary>
	/// 数据类型检验的类。
	/// </summary>
	public class DataTypeCheck
	{
		/// <summary>
		/// 对象是否为时间型
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool isDateTime(object objCheck)
		{
			// A boxed DateTime matches here; a date held as a string does not.
			if(objCheck is DateTime)
			{
				return true;
			}
            return false;
		}
        /// <summary>
        /// Treats a string as a function call when "(" comes after at least one character and the
        /// string ends with ")". For example, "getDate()" passes, but "(x)" and "()" fail.
        /// </summary>
        public static bool isDBFunction(object pValue)
        {
            if (pValue is string)
            {
                string vStr = pValue as string;
                int vIndex = vStr.IndexOf("(");
                if (vIndex > 0 && vIndex < vStr.Length - 1 && vStr.EndsWith(")"))
                {
                    return true;
                }
            }
            return false;
        }
		
        /// <summary>
		/// 对象是否为时间型
		/// </summary>
		/// <param name="e"></param>
		/// <returns></returns>
		public static bool isDateTime(Type pType)
		{
			if(pType==typeof(DateTime))
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为字符型
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool IsString(object objCheck)
		{
			// StringBuilder and Char count as strings here too, so callers must call ToString
			// before using the value as a string.
			if(objCheck is Char || objCheck is String ||objCheck is StringBuilder)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为Guid型
		/// </summary>
		/// <param name="obj"></param>
		/// <returns></returns>
		public static bool isGuid(object obj)
		{
			if(obj is Guid)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为数值型
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool IsNumeric(object objCheck)
		{
			if(IsInt(objCheck)|| IsFloat(objCheck) || IsMoney(objCheck))
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为布尔值
		/// </summary>
		/// <param name="obj"></param>
		/// <returns></returns>
		public static bool isBool(object obj)
		{
			if(obj is bool)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为布尔值
		/// </summary>
		/// <param name="pType"></param>
		/// <returns></returns>
		public static bool isBool(Type pType)
		{
			if(pType==typeof(bool))
			{
				return true;
			}
			else
			{
				return false;
			}
		}


		/// <summary>
		/// 对象是否为空
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool IsNull(object objCheck)
		{
			if(objCheck == null)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为数据库空值
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool IsDBNull(object objCheck)
		{
			// Only DBNull.Value matches; a plain null returns false.
			if(Convert.IsDBNull(objCheck))
			{
				return true;
			}
			else
			{
				return false;
			}
		}


		/// <summary>
		/// 判断是否为空值。由于数据库空值也当作为空值处理。
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool isAnyNull(object objCheck)
		{
			return (IsNull(objCheck) || IsDBNull(objCheck));
		}

		/// <summary>
		/// 判断对象是否为二进制类型
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool isBinary(object objCheck)
		{
			// A single byte counts as binary here, although IsInt also accepts byte.
			if(objCheck is byte || objCheck is byte[] || objCheck is SqlBinary)
			{
				return true;
			}
			
			else
			{
				return false;
			}
		}


		/// <summary>
		/// 判断对象是否为二进制类型
		/// </summary>
		/// <param name="pType"></param>
		/// <returns></returns>
		public static bool isBinary(Type pType)
		{
			if(pType==typeof(byte)||pType==typeof(byte[]))
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为整型
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool IsInt(object objCheck)
		{
			// IntPtr and the unsigned types count as integers, so IsNumeric is true for them too.
			if(objCheck is Int16 || objCheck is Int32 || objCheck is Int64 || objCheck is IntPtr || objCheck is UInt16 || objCheck is UInt32 || objCheck is UInt64 || objCheck is UIntPtr || objCheck is byte || objCheck is SByte)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为枚举类型
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool isEnum(object objCheck)
		{
			if(objCheck is Enum)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为浮点类型
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool IsFloat(object objCheck)
		{
			if(objCheck is float || objCheck is double)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为金额
		/// </summary>
		/// <param name="objCheck"></param>
		/// <returns></returns>
		public static bool IsMoney(object objCheck)
		{
			if(objCheck is Decimal)
			{
				return true;
			}
			else
			{
				return false;
			}
		}

		/// <summary>
		/// 对象是否为集合类型
		/// </summary>
		/// <param name="pCheck"></param>
		/// <returns></returns>
		public static  bool IsList(Object pCheck)
		{
			// A string is IEnumerable but a single value, so it is not a list here. The IList test
			// never adds a case, since IList already derives from IEnumerable.
			if(pCheck is IEnumerable && !(pCheck is String))
				return true;

			if(pCheck is IList)
				return true;
			return false;
		}
	}



}
