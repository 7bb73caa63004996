/*
 * Classifies, converts, clamps and pattern-checks numbers held as objects, strings or Types.
 * isNumeric is the gate that the converters and isRationalNumeric call first. The get methods then
 * run Convert inside a try and map failures to 0, NaN, null, a fail result or a rethrow, depending
 * on their flags. The rounding getDecimalNumericWR overload wraps the unrounded one. The range
 * lookups, regex format checks and Type classification stand alone.
 */
using System;
using System.Linq;
using System.Text.RegularExpressions;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;

namespace Lorvinix.Helper
{
    public class NumericHelper
    {
        /// <summary>
        /// 判断两个数是否相近
        /// </summary>
        /// <param name="pNum1">数值1</param>
        /// <param name="pNum2">数值2</param>
        /// <param name="pTolerance">容忍度</param>
        /// <returns>是否相近</returns>
        public static bool isCloseNumbers(decimal pNum1, decimal pNum2, decimal pTolerance)
        {
            // The test is inclusive: 1.00 and 1.05 with a tolerance of 0.05 count as close. A
            // negative tolerance makes every pair fail.
            return Math.Abs(pNum1 - pNum2) <= pTolerance;
        }

        /// <summary>
        /// 是否同方向
        /// </summary>
        /// <param name="pValue1">数字1</param>
        /// <param name="pValue2">数字2</param>
        /// <returns></returns>
        public static bool isSameSide(decimal pValue1, decimal pValue2)
        {
            // Zero counts as lying on both sides, so (0, -3) and (0, 5) both give true. Only a
            // strictly positive value paired with a strictly negative one gives false.
            if (pValue1 == pValue2)
            {
                return true;
            }
            else if (pValue1 >= 0 && pValue2 >= 0)
            {
                return true;
            }
            else if (pValue1 <= 0 && pValue2 <= 0)
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// 取得边界内的值
        /// </summary>
        /// <param name="pValue">值</param>
        /// <param name="pMax">最大值</param>
        /// <param name="pMin">最小值</param>
        /// <returns>边界内值</returns>
        public static double getInnerValue(double pValue, double pMax, double pMin)
        {
            // The max is applied first and the min last, so when pMin exceeds pMax the result is
            // pMin. Value 15 with max 10 and min 0 gives 10.
            return Math.Max(pMin, Math.Min(pMax, pValue));
        }

        public static decimal getInnerValue(decimal pValue, decimal pMax, decimal pMin)
        {
            return Math.Max(pMin, Math.Min(pMax, pValue));
        }

        public static int getInnerValue(int pValue, int pMax, int pMin)
        {
            return Math.Max(pMin, Math.Min(pMax, pValue));
        }

        /// <summary>
        /// 判定对象是否为数字
        /// 按照技术标准，NaN，Inf，-Inf需要加以剔除。
        /// </summary>
        /// <param name="pValue">对象</param>
        /// <param name="pEmptyAsZero">空值是否当0处理</param>
        /// <returns>测试结果</returns>
        public static bool isNumeric(object pValue, bool pEmptyAsZero = false)
        {
            // A null value is never numeric, whatever pEmptyAsZero says.
            if (pValue == null)
            {
                return false;
            }
            try
            {
                if (pValue is string)
                {
                    // Trimming makes "   " count as empty, so it returns pEmptyAsZero, while " 12
                    // " is tested as "12".
                    string m_StrTrim = ((string)pValue).Trim();
                    if (string.IsNullOrEmpty(m_StrTrim))
                    {
                        return pEmptyAsZero;
                    }
                    return Information.IsNumeric(m_StrTrim);
                }

                // A decimal has no NaN or infinity, so any decimal passes.
                if (pValue is decimal)
                {
                    return true;
                }

                if (pValue is double)
                {
                    // Doubles and floats are checked explicitly so that NaN and both infinities
                    // are rejected, as the summary requires.
                    double m_Value = Conversions.ToDouble(pValue);
                    return !double.IsInfinity(m_Value) && !double.IsNaN(m_Value);
                }

                if (pValue is float)
                {
                    float m_Value = Conversions.ToSingle(pValue);
                    return !float.IsInfinity(m_Value) && !float.IsNaN(m_Value);
                }

                // Integer types and any other type defer to Visual Basic's Information.IsNumeric.
                return Information.IsNumeric(pValue);
            }
            catch (Exception ex)
            {
                // Any exception during the checks is reported as not numeric.
                return false;
            }
        }

        /// <summary>
        /// 获得对象数字值
        /// </summary>
        /// <param name="pValue">对象</param>
        /// <param name="pNotNumericAsZero">不属于数字的是否当0处理</param>
        /// <returns>数字值</returns>
        public static double getDoubleNumeric(object pValue, bool pNotNumericAsZero = false)
        {
            // isNumeric is called with pEmptyAsZero false, so a blank string counts as non-numeric
            // here: "" gives NaN, or 0 when pNotNumericAsZero is set.
            if (!isNumeric(pValue))
            {
                if (pNotNumericAsZero)
                {
                    return 0;
                }
                else
                {
                    return double.NaN;
                }
            }

            try
            {
                return Convert.ToDouble(pValue);
            }
            catch (Exception ex)
            {
                if (pNotNumericAsZero)
                {
                    return 0;
                }

                return double.NaN;
            }
        }

        /// <summary>
        /// Follows the same flow as getDoubleNumeric, but null replaces NaN as the marker for
        /// non-numeric input.
        /// </summary>
        public static double? getNullableDoubleNumeric(object pValue, bool pNotNumericAsZero = false)
        {
            if (!isNumeric(pValue))
            {
                if (pNotNumericAsZero)
                {
                    return 0.0;
                }
                else
                {
                    return null;
                }
            }

            try
            {
                return Convert.ToDouble(pValue);
            }
            catch (Exception ex)
            {
                if (pNotNumericAsZero)
                {
                    return 0.0;
                }
                return null;
            }
        }

        /// <summary>
        /// 某些场合应当防止使用，如Sum Grouping后，会导致大量空值异常
        /// </summary>
        /// <param name="pDecimals"></param>
        /// <returns></returns>
        public static decimal? getDecimalSum(params decimal?[] pDecimals)
        {
            // A null array or any null element makes the whole sum null. An empty array passes
            // this check and sums to 0.
            if (pDecimals == null || pDecimals.Any(d => !d.HasValue))
            {
                return null;
            }

            return pDecimals.Sum(d => d.Value);
        }

        /// <summary>
        /// 获得对象数字值
        /// </summary>
        /// <param name="pValue">对象</param>
        /// <returns>数字值</returns>
        public static decimal getDecimalNumeric(object pValue)
        {
            // Non-numeric input and conversion failures both collapse to 0, so a real 0 cannot be
            // told apart from an error. getDecimalNumericWR keeps that distinction.
            if (!isNumeric(pValue))
            {
                return 0.0m;
            }
            try
            {
                return Convert.ToDecimal(pValue);
            }
            catch
            {
                return 0.0m;
            }
        }

        public static SuccessFailResult<decimal> getDecimalNumericWR(object pValue, int pDecimalPlace, bool pNotNumericAsZero = false)
        {
            // The value is converted first and rounded only on success, so fail results pass
            // through unchanged.
            SuccessFailResult<decimal> m_Result = getDecimalNumericWR(pValue, pNotNumericAsZero);
            if (m_Result.mResult != EMSuccessFail.resultSuccess)
            {
                return m_Result;
            }

            // Math.Round on a decimal rounds half to even, so 2.345 at 2 places gives 2.34 and
            // 2.355 gives 2.36. pDecimalPlace must lie between 0 and 28 or Math.Round throws
            // ArgumentOutOfRangeException.
            m_Result.mValue = Math.Round(m_Result.mValue, pDecimalPlace);

            return m_Result;
        }

        public static SuccessFailResult<decimal> getDecimalNumericWR(object pValue, bool pNotNumericAsZero = false)
        {
            if (!isNumeric(pValue))
            {
                if (pNotNumericAsZero)
                {
                    return SuccessFailResult<decimal>.createSuccessResult(0.0m);
                }
                else
                {
                    // The message starts with the value's text followed directly by the fixed
                    // phrase, so input "abc" gives "abcCannot convert to decimal" and null gives
                    // "NullCannot convert to decimal".
                    return SuccessFailResult<decimal>.createFailResult(ObjectHelper.toStr(pValue) + "Cannot convert to decimal");
                }
            }

            try
            {
                // Convert.ToDecimal can still throw after isNumeric passes. For example, a double
                // of 1e30 exceeds decimal's range and raises OverflowException, which lands in the
                // catch.
                return SuccessFailResult<decimal>.createSuccessResult(Convert.ToDecimal(pValue));
            }
            catch (Exception ex)
            {
                if (pNotNumericAsZero)
                {
                    return SuccessFailResult<decimal>.createSuccessResult(0.0m);
                }
                else
                {
                    // On this path the fail result carries the caught exception along with the
                    // message.
                    return SuccessFailResult<decimal>.createFailResult("Convert to decimal failed:", ex);
                }
            }
        }

        /// <summary>
        /// 获得对象数字值
        /// </summary>
        /// <param name="pValue">对象</param>
        /// <param name="pNotNumericThrowException">非数值值的是否抛出异常</param>
        /// <returns>数字值</returns>
        public static int getIntNumeric(object pValue, bool pNotNumericThrowException = false)
        {
            // By default, non-numeric input returns 0. Only with pNotNumericThrowException set
            // does it throw InvalidCastException instead.
            if (!isNumeric(pValue))
            {
                if (pNotNumericThrowException)
                {
                    throw new InvalidCastException("The object has no valid numeric value and cannot be converted to Integer");
                }

                return 0;
            }

            try
            {
                // Strings go through double first so that text like "12.7" converts.
                // Convert.ToInt32 from a double rounds half to even, so 12.5 gives 12, 13.5 gives
                // 14 and 12.7 gives 13. Values outside int's range throw OverflowException.
                return Convert.ToInt32(pValue is string ? (object)Convert.ToDouble(pValue) : pValue);
            }
            catch (Exception ex)
            {
                if (pNotNumericThrowException)
                {
                    // Conversion exceptions reach the caller only when the flag is set; otherwise
                    // the result is 0.
                    throw ex;
                }

                return 0;
            }
        }

        /// <summary>
        /// 是否是数值，值不超出Short的范围
        /// </summary>
        /// <param name="pValue"></param>
        /// <returns></returns>
        public static bool isRationalNumeric(object pValue)
        {
            // The default range is short's, -32768 to 32767 inclusive, so 40000 fails.
            return isRationalNumeric(pValue, short.MinValue, short.MaxValue);
        }

        /// <summary>
        /// 是否是数值，值不超出Min和Max之间
        /// </summary>
        /// <param name="pValue"></param>
        /// <param name="pMin"></param>
        /// <param name="pMax"></param>
        /// <returns></returns>
        public static bool isRationalNumeric(object pValue, double pMin, double pMax)
        {
            // 双重区间检验
            if (!isNumeric(pValue))
            {
                return false;
            }

            double m_NumericValue = Convert.ToDouble(pValue);
            // Both bounds are inclusive: a value equal to pMin or pMax passes.
            if (m_NumericValue < pMin || m_NumericValue > pMax)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// 获取各种数字数据类型的最小值
        /// </summary>
        /// <param name="pDataType"></param>
        /// <returns></returns>
        public static decimal getDefaultMinValue(Type pDataType)
        {
            // bool and the unsigned types start at 0, and float uses short's range. double, and
            // any type not listed such as long or decimal, uses int's range.
            if (pDataType == typeof(bool))
            {
                return decimal.Zero;
            }
            else if (pDataType == typeof(byte))
            {
                return decimal.Zero;
            }
            else if (pDataType == typeof(short))
            {
                return short.MinValue;
            }
            else if (pDataType == typeof(ushort))
            {
                return decimal.Zero;
            }
            else if (pDataType == typeof(int))
            {
                return int.MinValue;
            }
            else if (pDataType == typeof(uint))
            {
                return decimal.Zero;
            }
            else if (pDataType == typeof(float))
            {
                return short.MinValue;
            }
            // 小数全部按照int的KEY范围处理
            else if (pDataType == typeof(double))
            {
                return int.MinValue;
            }
            else
            {
                return int.MinValue;
            }
        }

        /// <summary>
        /// 获取各种数字数据类型的最大值
        /// </summary>
        /// <param name="pDataType"></param>
        /// <returns></returns>
        public static decimal getDefaultMaxValue(Type pDataType)
        {
            // Mirrors getDefaultMinValue type by type. For example, float yields 32767 and uint
            // yields 4294967295, which decimal holds exactly.
            if (pDataType == typeof(bool))
            {
                return decimal.One;
            }
            else if (pDataType == typeof(byte))
            {
                return byte.MaxValue;
            }
            else if (pDataType == typeof(short))
            {
                return short.MaxValue;
            }
            else if (pDataType == typeof(ushort))
            {
                return ushort.MaxValue;
            }
            else if (pDataType == typeof(int))
            {
                return int.MaxValue;
            }
            else if (pDataType == typeof(uint))
            {
                return uint.MaxValue;
            }
            else if (pDataType == typeof(float))
            {
                return short.MaxValue;
            }
            // 小数全部按照int的最大值合法性验证
            else if (pDataType == typeof(double))
            {
                return int.MaxValue;
            }
            else
            {
                return int.MaxValue;
            }
        }

        public static bool isIntFormat(string pValidStr)
        {
            // Allows one optional sign and then one or more digits, so "+12" and "-0" pass while
            // "" and "1.0" fail. In .NET, \d also matches non-ASCII Unicode digits. A null string
            // makes Regex.IsMatch throw ArgumentNullException.
            return Regex.IsMatch(pValidStr, @"^(\+|-)?\d+$");
        }

        public static bool isFloatFormat(string pValidStr)
        {
            // Exactly one dot with digits on both sides is required: "3.14" passes, while "3.",
            // ".5", "3" and "1e5" fail.
            return Regex.IsMatch(pValidStr, @"^(\+|-)?\d+(\.\d+){1}$");
        }

        public static bool isBoolFormat(string pValidStr)
        {
            // There is no trimming, so " 1" fails. "TRUE" and "false" pass through the
            // case-insensitive comparison.
            if (pValidStr == "1" || pValidStr == "0")
            {
                return true;
            }

            if (StringComparer.OrdinalIgnoreCase.Equals("True", pValidStr) || StringComparer.OrdinalIgnoreCase.Equals("False", pValidStr))
            {
                return true;
            }
            return false;
        }

        /// <summary>
        /// Int测试
        /// </summary>
        /// <param name="pValidStr">待测试的字符串</param>
        /// <param name="pLengthMin">允许的最小长度</param>
        /// <param name="pLengthMax">允许的最大长度</param>
        /// <param name="pHaveSign">是否带符号</param>
        /// <returns></returns>
        public static bool isIntFormat(string pValidStr, int pLengthMin, int pLengthMax, bool pHaveSign)
        {
            string m_SignPattern;
            if (pHaveSign)
            {
                m_SignPattern = @"(\+|-)?";
            }
            else
            {
                m_SignPattern = string.Empty;
            }

            // When both lengths are negative, the length is unlimited, and [0-9]* also matches an
            // empty string or, with pHaveSign, a lone sign. When both are non-negative, 2 and 4
            // build ^(\+|-)?\d{2,4}$, so "-123" passes and "12345" fails. Mixed signs give false.
            // A min above the max makes the quantifier invalid, and Regex throws
            // ArgumentException.
            if (pLengthMin < 0 && pLengthMax < 0)
            {
                return Regex.IsMatch(pValidStr, @"^" + m_SignPattern + @"[0-9]*$");
            }
            else if (pLengthMin >= 0 && pLengthMax >= 0)
            {
                return Regex.IsMatch(pValidStr, @"^" + m_SignPattern + @"\d{" + pLengthMin.ToString() + "," + pLengthMax.ToString() + "}$");
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Float测试
        /// </summary>
        /// <param name="pValidStr">待测试的字符串</param>
        /// <param name="pIntLengthMax">允许的最大整数部位长度</param>
        /// <param name="pDecimalLength">允许的最大小数部位长度</param>
        /// <param name="pHaveSign">是否带符号</param>
        /// <returns></returns>
        public static bool IsFloatFormat(string pValidStr, int pIntLengthMax, int pDecimalLength, bool pHaveSign)
        {
            string m_SignPattern;
            if (pHaveSign)
            {
                m_SignPattern = @"(\+|-)?";
            }
            else
            {
                m_SignPattern = string.Empty;
            }
            // With a max of 3 integer digits and 2 decimals, "123.45" passes, while "1234.5" and
            // "12" fail because the dot is mandatory. A length of 0 builds {1,0}, which makes
            // Regex throw ArgumentException.
            return Regex.IsMatch(pValidStr, "^" + m_SignPattern + @"(\d{1," + pIntLengthMax.ToString() + @"})(\.\d{1," + pDecimalLength.ToString() + "}){1}$");
        }

        public static bool isNumericTypeIncludeNullable(Type pType)
        {
            if (isNumericTypeExcludeNullable(pType))
            {
                return true;
            }

            // Nullable.GetUnderlyingType returns null for anything that is not Nullable<T>, so
            // int? qualifies but string and bool? do not. A null pType reaches this call and
            // throws ArgumentNullException.
            Type m_UnderlyingType = Nullable.GetUnderlyingType(pType);
            if (m_UnderlyingType != null && isNumericTypeExcludeNullable(m_UnderlyingType))
            {
                return true;
            }

            return false;
        }

        public static bool isNumericTypeExcludeNullable(Type pType)
        {
            // Types must match exactly one of these eleven, so char, bool, BigInteger and enum
            // types are not numeric here.
            if (pType == typeof(byte) ||
                pType == typeof(sbyte) ||
                pType == typeof(short) ||
                pType == typeof(ushort) ||
                pType == typeof(int) ||
                pType == typeof(uint) ||
                pType == typeof(long) ||
                pType == typeof(ulong) ||
                pType == typeof(float) ||
                pType == typeof(double) ||
                pType == typeof(decimal))
            {
                return true;
            }

            return false;
        }
    }
}
