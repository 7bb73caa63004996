/*
 * Static helpers for the agent layer: listing compare operators as caption/value pairs, converting
 * a string to a chosen TypeCode, and picking the per-database text of a built-in function.
 * loadCompare tests flags in a CompareType mask and takes its captions from
 * ConditionParameter.getCompareText. getDatabaseFunction dispatches on SupportDb to private
 * per-dialect lookups.
 */
using System;
using System.Collections.Generic;
using Lorvinix.ShareModuleV103;

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// DBAgent辅助类。
	/// </summary>
	public class DBAgentAssistant
	{
		public static string info="";
		
		/// <summary>
		/// 根据传入的 <see cref="CompareType"/> 返回它包含的所有比较运算符。
		/// </summary>
		/// <param name="cType"></param>
		/// <returns></returns>
		public static List<ValueObject<CompareType>> loadCompare(CompareType cType)
		{
			
			List<ValueObject<CompareType>> vList=new List<ValueObject<CompareType>>();
			
			
			// (cType|flag)==cType holds when every bit of the flag is already set in cType. For
			// example, cType = Big|Equal adds Big and Equal. Only these seven operators are
			// tested, in this order, so Mod, In or Between never appear even when set.
			if((cType|CompareType.Big)==cType)
			{
				vList.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Big),CompareType.Big));
			}
			
			if((cType|CompareType.BigAndEqual)==cType)
			{
				vList.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.BigAndEqual),CompareType.BigAndEqual));
			}
			
			if((cType|CompareType.Equal)==cType)
			{
				vList.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Equal),CompareType.Equal));
			}
			
			if((cType|CompareType.Like)==cType)
			{
				vList.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Like),CompareType.Like));
			}
			
			if((cType|CompareType.NotEqual)==cType)
			{
				vList.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.NotEqual),CompareType.NotEqual));
			}
			
			if((cType|CompareType.Small)==cType)
			{
				vList.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Small),CompareType.Small));
			}
			
			if((cType|CompareType.SmallAndEqual)==cType)
			{
				vList.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.SmallAndEqual),CompareType.SmallAndEqual));
			}

			return vList;
		}
		
		/// <summary>
		/// 返回可供使用的比较运算符。
		/// </summary>
		/// <returns></returns>
		public static List<ValueObject<CompareType>> loadCompare()
		{
			// The mask goes through the overload above, so only the seven operators it tests can
			// be listed.
			return loadCompare((CompareType)127);
		}



		/// <summary>
		/// Numeric, boolean and date cases go through Convert, so bad text throws FormatException,
		/// too large a value throws OverflowException, and parsing follows the current culture.
		/// DBNull ignores the input, Empty gives string.Empty, and Object or any unlisted code
		/// returns the string unchanged.
		/// </summary>
		public static object ConvertByTypeCode(string obj, TypeCode tpCode)
		{
			switch(tpCode)
			{
				case TypeCode.Boolean:
					return Convert.ToBoolean(obj);
				case TypeCode.Byte:
					return Convert.ToByte(obj);
				case TypeCode.Char:
					return  Convert.ToChar(obj);
				case TypeCode.DateTime:
					return  Convert.ToDateTime(obj);
				case TypeCode.DBNull:
					return  Convert.DBNull;
				case TypeCode.Decimal:
					return  Convert.ToDecimal(obj);
				case TypeCode.Double:
					return  Convert.ToDouble(obj);
				case TypeCode.Empty:
					return  string.Empty;
				case TypeCode.Int16:
					return  Convert.ToInt16(obj);
				case TypeCode.Int32:
					return  Convert.ToInt32(obj);
				case TypeCode.Int64:
					return  Convert.ToInt64(obj);
				case TypeCode.Object:
					return  obj;
				case TypeCode.SByte:
					return  Convert.ToSByte(obj);
				case TypeCode.Single:
					return  Convert.ToSingle(obj);
				case TypeCode.String:
					return  Convert.ToString(obj);
				case TypeCode.UInt16:
					return  Convert.ToUInt16(obj);
				case TypeCode.UInt32:
					return  Convert.ToUInt32(obj);
				case TypeCode.UInt64:
					return  Convert.ToUInt64(obj);
				default:
					return  obj;
			}
		}

		public static string getDatabaseFunction(DatabaseFunction eFunction,SupportDb e1)
		{
			// oleDb and access get Access syntax; odbc and every other value fall through to the
			// SQL Server form.
			switch(e1)
			{
				case SupportDb.oleDb:
				case SupportDb.access:
					return getAccessFunction(eFunction);
				case SupportDb.sqlServer:
					return getSqlServerFunction(eFunction);
				default:
					return getSqlServerFunction(eFunction);
			}
		}

		private static string getAccessFunction(DatabaseFunction eFunction)
		{

			switch(eFunction)
			{
				case DatabaseFunction.getDate:
					return "Now()";
			}

			// Any function other than getDate returns an empty string, and the SQL Server lookup
			// below does the same.
			return "";
		}

		private static string getSqlServerFunction(DatabaseFunction eFunction)
		{

			switch(eFunction)
			{
				case DatabaseFunction.getDate:
					return "getDate()";
			}

			return "";
		}




	}
}
