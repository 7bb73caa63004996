/*
 * Validates, converts and clamps loosely typed numeric input, including values for WinForms
 * NumericUpDown controls. isNumeric is the shared gate: the get*Numeric converters and
 * isRationalNumeric call it first, then convert with System.Convert. Except in isRationalNumeric,
 * that conversion sits in try/catch, and failures map to 0, NaN, null, a fail result or an
 * exception as each method's flags choose. The getInnerValue overloads clamp a value into a
 * min/max range, and getDefaultMinValue/getDefaultMaxValue supply bounds per type. The is*Format
 * methods test raw strings against regular expressions without converting them.
 */
using Lorvinix.ShareModule;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics.CodeAnalysis;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;

namespace Lorvinix.Helper.VB
{
    [SuppressMessage("ReSharper", "InconsistentNaming")]
    public class NumericHelper
    {
        /// <summary>
        /// Zero counts as both signs, so (0, -5) and (0, 5) are both the same side; only a strictly
        /// positive and a strictly negative pair returns false.
        /// </summary>
        public static bool isSameSide(decimal pValue1, decimal pValue2)
        {
            if (pValue1 == pValue2)
            {
                return true;
            }
            else if (pValue1 >= 0 && pValue2 >= 0 || pValue1 <= 0 && pValue2 <= 0)
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        /// <summary>
        /// Convert.ToDecimal throws OverflowException for NaN, infinity or a double outside the
        /// decimal range, so such input never reaches the control.
        /// </summary>
        public static void setInnerValue(double pValue, NumericUpDown pControl)
        {
            pControl.Value = getInnerValue(Convert.ToDecimal(pValue), pControl.Maximum, pControl.Minimum);
        }

        public static double getInnerValue(double pValue, NumericUpDown pControl)
        {
            return Convert.ToDouble(getInnerValue(Convert.ToDecimal(pValue), pControl.Maximum, pControl.Minimum));
        }

        public static double getInnerValue(decimal pValue, NumericUpDown pControl)
        {
            return Convert.ToDouble(getInnerValue(pValue, pControl.Maximum, pControl.Minimum));
        }

        /// <summary>
        /// Clamps by taking Min with the maximum, then Max with the minimum: value 150, max 100,
        /// min 0 gives Min(100, 150) = 100, then Max(0, 100) = 100. If pMin exceeds pMax, pMin
        /// wins.
        /// </summary>
        public static double getInnerValue(double pValue, double pMax, double pMin)
        {
            return Math.Max(pMin, Math.Min(pMax, pValue));
        }

        public static decimal getInnerValue(decimal pValue, decimal pMax, decimal pMin)
        {
            return Math.Max(pMin, Math.Min(pMax, pValue));
        }

        /// <summary>
        /// Never throws: any exception inside the checks is caught and reported as false.
        /// </summary>
        public static bool isNumeric(object pValue, bool pEmptyAsZero = false)
        {
            if (pValue is null)
            {
                return false;
            }

            try
            {
                if (pValue is string)
                {
                    string StrValue = pValue.ToString().Trim();
                    // The string is trimmed first, so whitespace-only text counts as empty and
                    // passes only when pEmptyAsZero is set.
                    if (string.IsNullOrEmpty(StrValue))
                    {
                        if (pEmptyAsZero)
                        {
                            return true;
                        }
                        else
                        {
                            return false;
                        }
                    }
                    else
                    {
                        return Versioned.IsNumeric(StrValue);
                    }
                }
                else if (pValue is decimal)
                {
                    return true;
                }
                else if (pValue is double)
                {
                    double DoubleValue = Conversions.ToDouble(pValue);
                    return !(double.IsInfinity(DoubleValue) || double.IsNaN(DoubleValue));
                }
                else if (pValue is float)
                {
                    float SingleValue = Conversions.ToSingle(pValue);
                    return !(float.IsInfinity(SingleValue) || float.IsNaN(SingleValue));
                }
                else
                {
                    // Remaining types, including integers and booleans, are judged by Visual
                    // Basic's IsNumeric.
                    return Versioned.IsNumeric(pValue);
                }
            }
            catch (Exception ex)
            {
                return false;
            }
        }

        public static double getDoubleNumeric(object pValue, bool pNotNumericAsZero = false)
        {
            // isNumeric runs with pEmptyAsZero off, so an empty or whitespace string takes this
            // branch and becomes 0 or NaN.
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
                else
                {
                    return double.NaN;
                }
            }
        }

        /// <summary>
        /// Mirrors getDoubleNumeric but signals failure with null instead of NaN.
        /// </summary>
        public static double? getNullableDoubleNumeric(object pValue, bool pNotNumericAsZero = false)
        {
            if (!isNumeric(pValue))
            {
                if (pNotNumericAsZero)
                {
                    return 0;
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
                    return 0;
                }
                else
                {
                    return null;
                }
            }
        }

        /// <summary>
        /// Every failure returns 0, so a real zero cannot be told apart from bad input; a double of
        /// 1e30 exceeds the decimal range, throws on conversion and also yields 0.
        /// </summary>
        public static decimal getDecimalNumeric(object pValue)
        {
            if (!isNumeric(pValue))
            {
                return 0;
            }

            try
            {

                return Convert.ToDecimal(pValue);
            }
            catch (Exception ex)
            {
                return 0;
            }
        }

        /// <summary>
        /// Rounds only successful results, with Math.Round's default banker's rounding: 2.345 at 2
        /// places becomes 2.34. A place count outside 0 to 28 makes Math.Round throw.
        /// </summary>
        public static SuccessFailResult<decimal> getDecimalNumericWR(object pValue, int pDecimalPlace, bool pNotNumericAsZero = false)
        {
            var Result = getDecimalNumericWR(pValue, pNotNumericAsZero);
            if (Result.isSuccess())
            {
                Result.mValue = Math.Round(Result.mValue, pDecimalPlace);
            }
            return Result;
        }

        public static SuccessFailResult<decimal> getDecimalNumericWR(object pValue, bool pNotNumericAsZero = false)
        {
            if (!isNumeric(pValue))
            {
                if (pNotNumericAsZero)
                {
                    return SuccessFailResult<decimal>.createSuccessResult(0.0M);
                }
                else
                {
                    // The message begins with ObjectHelper.toStr of the value, so a null input
                    // reads as Null.
                    return SuccessFailResult<decimal>.createFailResult(ObjectHelper.toStr(pValue) + "Cannot convert to decimal");
                }
            }

            try
            {

                return SuccessFailResult<decimal>.createSuccessResult(Convert.ToDecimal(pValue));
            }
            catch (Exception ex)
            {
                if (pNotNumericAsZero)
                {
                    return SuccessFailResult<decimal>.createSuccessResult(0.0M);
                }
                else
                {
                    return SuccessFailResult<decimal>.createFailResult("Convert to decimal failed:", ex);
                }
            }
        }

        /// <summary>
        /// With pNotNumericThrowException off, non-numeric or out-of-range input returns 0; with it
        /// on, such input throws.
        /// </summary>
        public static int getIntNumeric(object pValue, bool pNotNumericThrowException = false)
        {
            if (!isNumeric(pValue))
            {
                if (pNotNumericThrowException)
                {
                    throw new InvalidCastException("无法转化为Integer");
                }
                else
                {
                    return 0;
                }
            }

            try
            {

                // Strings are converted to double first so text such as "3.7" is accepted;
                // Convert.ToInt32 then rounds half to even, so "2.5" gives 2 and "3.5" gives 4.
                return Convert.ToInt32(pValue is string ? (object)Convert.ToDouble(pValue) : pValue);
            }
            catch (Exception ex)
            {
                if (pNotNumericThrowException)
                {
                    throw ex;
                }
                else
                {
                    return 0;
                }
            }
        }

        /// <summary>
        /// The default range is the Int16 range, -32768 to 32767, so 40000 fails.
        /// </summary>
        public static bool isRationalNumeric(object pValue)
        {
            return isRationalNumeric(pValue, short.MinValue, short.MaxValue);
        }

        public static bool isRationalNumeric(object pValue, double pMin, double pMax)
        {
            if (!isNumeric(pValue))
            {
                return false;
            }

            // This conversion is outside any try, so an exception here reaches the caller.
            double ValueTemp = Convert.ToDouble(pValue);
            if (ValueTemp < pMin || ValueTemp > pMax)
            {
                return false;
            }

            return true;
        }

        /// <summary>
        /// Gives the lowest value to accept for a type: 0 for bool and unsigned types, the type's
        /// own minimum for short and int, the Int16 minimum for float, and the Int32 minimum for
        /// double and any other type.
        /// </summary>
        public static decimal getDefaultMinValue(Type pDataType)
        {
            if (pDataType == typeof(bool))
            {
                return 0;
            }
            else if (pDataType == typeof(byte))
            {
                return 0;
            }
            else if (pDataType == typeof(short))
            {
                return short.MinValue;
            }
            else if (pDataType == typeof(ushort))
            {
                return 0;
            }
            else if (pDataType == typeof(int))
            {
                return int.MinValue;
            }
            else if (pDataType == typeof(uint))
            {
                return 0;
            }
            else if (pDataType == typeof(float))
            {
                return short.MinValue;
            }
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
        /// Upper counterpart of getDefaultMinValue: 1 for bool, the type's own maximum for byte and
        /// integer types, the Int16 maximum for float, and the Int32 maximum for double and any
        /// other type.
        /// </summary>
        public static decimal getDefaultMaxValue(Type pDataType)
        {
            if (pDataType == typeof(bool))
            {
                return 1;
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
            else if (pDataType == typeof(double))
            {
                return int.MaxValue;
            }
            else
            {
                return int.MaxValue;
            }
        }

        /// <summary>
        /// Accepts an optional sign followed by one or more digits; in .NET \d also matches
        /// non-Unicode-ASCII decimal digits, and a null string makes Regex.IsMatch throw.
        /// </summary>
        public static bool isIntFormat(string pValidStr)
        {
            return Regex.IsMatch(pValidStr, "^(\\+|-)?\\d+$");
        }

        /// <summary>
        /// Requires exactly one dot with digits on both sides: "1.5" and "-1.5" match, while "1",
        /// "1." and ".5" do not.
        /// </summary>
        public static bool isFloatFormat(string pValidStr)
        {
            return Regex.IsMatch(pValidStr, "^(\\+|-)?\\d+(\\.\\d+){1}$");
        }

        /// <summary>
        /// Comparison is exact apart from letter case, with no trimming, so " 1" or "yes" returns
        /// false.
        /// </summary>
        public static bool isBoolFormat(string pValidStr)
        {
            if (pValidStr == "1" || pValidStr == "0")
            {
                return true;
            }
            else if (StringComparer.OrdinalIgnoreCase.Equals("True", pValidStr)
                    || StringComparer.OrdinalIgnoreCase.Equals("False", pValidStr))
            {
                return true;
            }
            else
            {
                return false;
            }
        }

        public static bool isIntFormat(string pValidStr, int pLengthMin, int pLengthMax, bool pHaveSign)
        {
            string Sign;
            if (pHaveSign)
            {
                Sign = @"(\+|-)?";
            }
            else
            {
                Sign = string.Empty;
            }

            // Both lengths negative means any digit count, including zero, so an empty string (or
            // a lone sign when signs are allowed) matches.
            if (pLengthMin < 0 && pLengthMax < 0)
            {
                return Regex.IsMatch(pValidStr, $"^{Sign}[0-9]*$");
            }
            else if (pLengthMin >= 0 && pLengthMax >= 0)
            {
                // With lengths 2 and 4, "123" matches and "12345" does not; one negative and one
                // non-negative length returns false.
                return Regex.IsMatch(pValidStr, $"^{Sign}\\d{{{pLengthMin},{pLengthMax}}}$");
            }
            else
            {
                return false;
            }
        }

        public static bool isFloatFormat(string pValidStr, int pIntLengthMax, int pDecimalLength, bool pHaveSign)
        {
            string Sign;
            if (pHaveSign)
            {
                Sign = @"(\+|-)?";
            }
            else
            {
                Sign = string.Empty;
            }

            // With integer length 3 and decimal length 2, "123.45" matches while "1234.5" and
            // "1.234" do not; a dot and at least one digit on each side are always required.
            return Regex.IsMatch(pValidStr, $"^{Sign}(\\d{{1,{pIntLengthMax}}})(\\.\\d{{1,{pDecimalLength}}}){{1}}$");
        }
    }
}
