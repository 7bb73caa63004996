/*
 * Offers date helpers: a whole-month difference between two dates, and detection and text
 * rendering of values that may hold a DateTime. isDateTimeWR is the core check, and isDateTime and
 * getDateTimeText both go through it and read its YesNoResult.
 */
using Lorvinix.ShareModule;
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System;
using System.Diagnostics.CodeAnalysis;

namespace Lorvinix.Helper.VB
{
    [SuppressMessage("ReSharper", "InconsistentNaming")]
    public class DateTimeHelper
    {
        #region UnSplitMethords
        /// <summary>
        /// Counts calendar-month boundaries by year and month alone, ignoring days: a begin in
        /// month 11 of one year and an end in month 2 of the next give 1 * 12 + (2 - 11) = 3. The
        /// result is negative when the end precedes the begin.
        /// </summary>
        public static int getMonths(DateTime pBeginTime, DateTime pEndTime)
        {
            // A begin of DateTime.MinValue or an end of DateTime.MaxValue is treated as unset and
            // yields 0.
            if (DateTime.Compare(pBeginTime, DateTime.MinValue) == 0
            || DateTime.Compare(pEndTime, DateTime.MaxValue) == 0)
            {
                return 0;
            }

            int endTimeToEndOfYear = (pEndTime.Year - pBeginTime.Year) * 12;
            int beginTimeToBeginOfYear = pEndTime.Month - pBeginTime.Month;

            return endTimeToEndOfYear + beginTimeToBeginOfYear;
        }
        /// <summary>
        /// A null on either side yields 0 instead of a difference.
        /// </summary>
        public static int getMonths(DateTime? pBeginTime, DateTime? pEndTime)
        {
            if (!pBeginTime.HasValue || !pEndTime.HasValue)
            {
                return 0;
            }

            return getMonths(pBeginTime.Value, pEndTime.Value);
        }
        #endregion
        #region TryParseMethords
        public static bool isDateTime(object pValue)
        {
            return isDateTimeWR(pValue).isYes();
        }

        public static YesNoResult<DateTime> isDateTimeWR(object pValue)
        {
            YesNoResult<DateTime> Result;
            if (pValue != null)
            {
                if (pValue is DateTime)
                {
                    Result = YesNoResult<DateTime>.createYes((DateTime)Conversions.ToDate(pValue));
                }
                else if (pValue is string StrValue && DateTime.TryParse(pValue.ToString(), out DateTime NewValue))
                {
                    Result = YesNoResult<DateTime>.createYes(NewValue);
                }
                else
                {
                    Result = YesNoResult<DateTime>.mNo;
                }
            }
            else
            {
                Result = YesNoResult<DateTime>.mNo;
            }

            return Result;
        }
        #endregion
        #region ToStrMethords
        public static string getDateTimeText(object pValue)
        {
            if (pValue is null)
            {
                return string.Empty;
            }

            var Result = isDateTimeWR(pValue);
            if (Result.isYes())
            {
                return Result.mValue.ToString();
            }
            else
            {
                // On failure the result's mInfo text is returned instead of an empty string.
                return Result.mInfo;
            }
        }
        #endregion
    }
}
