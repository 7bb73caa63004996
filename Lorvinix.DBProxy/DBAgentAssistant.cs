/*
 * Static helpers for building queries. One turns a combined set of compare flags into a list of
 * label/operator pairs, one converts text into a typed value chosen by TypeCode, and one picks the
 * text of a database function for the target database kind. The operator labels come from
 * ConditionParameter.getCompareText, so the two files must agree on the operator set.
 */
using System;
using Lorvinix.ShareModule;
using Lorvinix.DBProxy;
using System.Collections.Generic;
 

namespace Lorvinix.DBProxy
{
	/// <summary>
	/// 提供一些帮助和注入函数的帮助类
	/// </summary>
	public class DBAgentAssistant
	{

        public static List<ValueObject<CompareType>> loadCompare(global::Lorvinix.DBProxy.CompareType e1)
        {
            List < ValueObject<CompareType> > vRst = new List < ValueObject<CompareType> > ();
            // Each test checks that every bit of the operator is set in e1. Only these seven
            // operators are considered, and they are added in this fixed order; Is, In, Between,
            // Mod and the rest never appear even when present in e1.
            if ((CompareType.Big | e1) == e1) //包涵大于
			{
                vRst.Add(new ValueObject<CompareType>( ConditionParameter.getCompareText(CompareType.Big) , CompareType.Big) ); 
			}
            if ((CompareType.BigAndEqual | e1) == e1) //包涵大于等于
			{
                vRst.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.BigAndEqual), CompareType.BigAndEqual)); 
            }

            if ((CompareType.Equal | e1) == e1)//包涵等于
			{
                vRst.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Equal), CompareType.Equal));  
			}

            if ((CompareType.Like | e1) == e1)//包涵Like
			{
                vRst.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Like), CompareType.Like)); 
			}

            if ((CompareType.NotEqual | e1) == e1)//包涵不等于
			{
                vRst.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.NotEqual), CompareType.NotEqual));  
			}

            if ((CompareType.Small | e1) == e1)//包涵小于
			{
                vRst.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Small), CompareType.Small));  ;
			}

            if ((CompareType.SmallAndEqual|e1) == e1)//包含小于等于
			{
                vRst.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.SmallAndEqual), CompareType.SmallAndEqual)); ;  
			}
		 
		return vRst;
        }

        /// <summary>
        /// Passes CompareType.All, so the result holds whichever of the seven tested operators All
        /// includes.
        /// </summary>
        public static List<ValueObject<CompareType>> loadCompare()
        {
            return loadCompare(CompareType.All);
        }


        /// <summary>
        /// Converts with System.Convert and the current culture, so malformed text throws
        /// FormatException and out-of-range numbers throw OverflowException. DBNull returns
        /// DBNull.Value and Empty returns an empty string. Object or any unlisted code hands the
        /// input string back unchanged. Example: "42" with Int32 gives a boxed 42.
        /// </summary>
        public static object ConvertByTypeCode(string obj, TypeCode tpCode)
        {
            switch (tpCode)
            {
                case TypeCode.Boolean:
                    return System.Convert.ToBoolean(obj);
                case TypeCode.Byte:
                    return System.Convert.ToByte(obj);
                case TypeCode.Char:
                    return System.Convert.ToChar(obj);
                case TypeCode.DateTime:
                    return System.Convert.ToDateTime(obj);
                case TypeCode.DBNull:
                    return System.Convert.DBNull;
                case TypeCode.Decimal:
                    return System.Convert.ToDecimal(obj);
                case TypeCode.Double:
                    return System.Convert.ToDouble(obj);
                case TypeCode.Empty:
                    return string.Empty;
                case TypeCode.Int16:
                    return System.Convert.ToInt16(obj);
                case TypeCode.Int32:
                    return System.Convert.ToInt32(obj);
                case TypeCode.Int64:
                    return System.Convert.ToInt64(obj);
                case TypeCode.Object:
                    return obj;
                case TypeCode.SByte:
                    return System.Convert.ToSByte(obj);
                case TypeCode.Single:
                    return System.Convert.ToSingle(obj);
                case TypeCode.String:
                    return System.Convert.ToString(obj);
                case TypeCode.UInt16:
                    return System.Convert.ToUInt16(obj);
                case TypeCode.UInt32:
                    return System.Convert.ToUInt32(obj);
                case TypeCode.UInt64:
                    return System.Convert.ToUInt64(obj);
                default:
                    return obj;
            }
        }

        public static string info = "";

        /// <summary>
        /// OLE DB and the access kind get Access syntax; odbc falls through to SQL Server names.
        /// </summary>
        public static string getDatabaseFunction(DatabaseFunction eFunction,SupportDb e1)
        {
            switch (e1)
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

        /// <summary>
        /// Only getDate is mapped, to Now(), and every other function yields an empty string;
        /// getSqlServerFunction follows the same pattern with getDate().
        /// </summary>
        private static string getAccessFunction(DatabaseFunction eFunction)
        {
            switch (eFunction)
            { 
                case DatabaseFunction.getDate :
                    return "Now()";
            }
            return string.Empty ;
        }

        private static string getSqlServerFunction(DatabaseFunction eFunction)
        {
            switch (eFunction)
            { 
                case DatabaseFunction.getDate :
                    return "getDate()";
            }
            return string.Empty ;
        }
		 
	}
}
