/*
 * Builds option lists of comparison and logic operators from flag enum values, pairing each
 * selected member with its display text from ConditionParameter, and maps text input or
 * database-function codes to typed values or SQL snippets. The parameterless loaders pass fixed
 * combined masks to the flag-filtering overloads, so changing a mask changes every list built from
 * it. All members used here are static and keep no state between calls.
 */
namespace Lorvinix.DBProxy {
	using Lorvinix.ShareModule;
	using System;
	using System.Collections.Generic;
	using Lorvinix.Contracts.DBProxy.V1;

	public class DBAgentAssistant {

		#region Common Purpose

		public static string info = "";

		/// <summary>
		/// A member is added when all of its bits are set in e1, tested as (e1 | member) == e1.
		/// Entries always come out in the fixed order Equal, NotEqual, NotLess, Like, NotLarge,
		/// LessThan, LargeThan, whatever order the flags were combined in.
		/// </summary>
		public static List<ValueObject<CompareType>> loadCompare(CompareType e1) {
			List<ValueObject<CompareType>> res = new List<ValueObject<CompareType>>();
			if ((e1 | CompareType.Equal) == e1) {
				res.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Equal), CompareType.Equal));
			}
			if ((e1 | CompareType.NotEqual) == e1) {
				res.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.NotEqual), CompareType.NotEqual));
			}
			if ((e1 | CompareType.NotLess) == e1) {
				res.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.NotLess), CompareType.NotLess));
			}
			if ((e1 | CompareType.Like) == e1) {
				res.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.Like), CompareType.Like));
			}
			if ((e1 | CompareType.NotLarge) == e1) {
				res.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.NotLarge), CompareType.NotLarge));
			}
			if ((e1 | CompareType.LessThan) == e1) {
				res.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.LessThan), CompareType.LessThan));
			}
			if ((e1 | CompareType.LargeThan) == e1) {
				res.Add(new ValueObject<CompareType>(ConditionParameter.getCompareText(CompareType.LargeThan), CompareType.LargeThan));
			}
			return res;
		}

		/// <summary>
		/// Uses the same bit-subset test as loadCompare, giving at most two entries, with And
		/// before Or.
		/// </summary>
		public static List<ValueObject<LogicType>> loadLogicTypes(LogicType e1) {
			List<ValueObject<LogicType>> res = new List<ValueObject<LogicType>>();
			if ((e1 | LogicType.And) == e1) {
				res.Add(new ValueObject<LogicType>(ConditionParameter.getLogicText(LogicType.And), LogicType.And));
			}
			if ((e1 | LogicType.Or) == e1) {
				res.Add(new ValueObject<LogicType>(ConditionParameter.getLogicText(LogicType.Or), LogicType.Or));
			}
			return res;
		}

		public static List<ValueObject<LogicType>> loadLogicTypes() {
			return loadLogicTypes(LogicType.All);
		}

		/// <summary>
		/// Differs from loadNumericCompare only in the mask it passes, AllWithLikes rather than
		/// AllWithoutLikes.
		/// </summary>
		public static List<ValueObject<CompareType>> loadCompare() {
			return loadCompare(CompareType.AllWithLikes);
		}

		public static List<ValueObject<CompareType>> loadNumericCompare() {
			return loadCompare(CompareType.AllWithoutLikes);
		}

		#endregion Common Purpose

		#region Other Support

		/// <summary>
		/// Converts text to the CLR type named by tpCode through System.Convert, which parses with
		/// the current culture. Unparseable text throws FormatException, out-of-range text throws
		/// OverflowException, and a null string gives zero for the numeric cases.
		/// </summary>
		public static object ConvertByTypeCode(string obj, TypeCode tpCode) {
			switch (tpCode) {
				case TypeCode.Boolean:
					return Convert.ToBoolean(obj);

				case TypeCode.Byte:
					return Convert.ToByte(obj);

				case TypeCode.Char:
					return Convert.ToChar(obj);

				case TypeCode.DateTime:
					return Convert.ToDateTime(obj);

				// DBNull and Empty ignore obj entirely, and Empty yields an empty string rather
				// than null.
				case TypeCode.DBNull:
					return Convert.DBNull;

				case TypeCode.Decimal:
					return Convert.ToDecimal(obj);

				case TypeCode.Double:
					return Convert.ToDouble(obj);

				case TypeCode.Empty:
					return string.Empty;

				case TypeCode.Int16:
					return Convert.ToInt16(obj);

				case TypeCode.Int32:
					return Convert.ToInt32(obj);

				case TypeCode.Int64:
					return Convert.ToInt64(obj);

				// Object and any unlisted code hand back the input string unconverted.
				case TypeCode.Object:
					return obj;

				case TypeCode.SByte:
					return Convert.ToSByte(obj);

				case TypeCode.Single:
					return Convert.ToSingle(obj);

				case TypeCode.String:
					return Convert.ToString(obj);

				case TypeCode.UInt16:
					return Convert.ToUInt16(obj);

				case TypeCode.UInt32:
					return Convert.ToUInt32(obj);

				case TypeCode.UInt64:
					return Convert.ToUInt64(obj);

				default:
					return obj;
			}
		}

        /// <summary>
        /// Any SupportDb other than Access takes the SQL Server spelling. For example, Access with
        /// getDate gives Now(), any other database gives getDate(), and a function with no mapping
        /// gives an empty string for either.
        /// </summary>
        public static string getDatabaseFunction(DatabaseFunction eFunction, SupportDb e1) {
            switch (e1) {
                case SupportDb.Access:
                    return getAccessFunction(eFunction);

                case SupportDb.SqlServer:
                    return getSqlServerFunction(eFunction);

                default:
                    return getSqlServerFunction(eFunction);
            }
        }

        private static string getAccessFunction(DatabaseFunction eFunction) {
            switch (eFunction) {
                case DatabaseFunction.getDate:
                    return "Now()";

                default:
                    return "";
            }
        }

        private static string getSqlServerFunction(DatabaseFunction eFunction) {
            switch (eFunction) {
                case DatabaseFunction.getDate:
                    return "getDate()";

                default:
                    return "";
            }
        }

        #endregion Other Support
    }
}
