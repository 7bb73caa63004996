/*
 * Validates and formats loosely typed date values and counts whole-month gaps between two dates.
 * isDateTimeWR is the one validation path: isDateTime reduces its result to a bool, and
 * getDateTimeText turns it into display text. The nullable getMonths overload unwraps its
 * arguments and delegates to the non-nullable one.
 */
using System;
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;

namespace Lorvinix.Helper
{
    public class DateTimeHelper
    {
        /// <summary>
        /// 获取月份计算 年份*12+月份
        /// </summary>
        /// <param name="pBeginTime">开始时间</param>
        /// <param name="pEndTime">结束时间</param>
        /// <returns>月数</returns>
        public static int getMonths(DateTime pBeginTime, DateTime pEndTime)
        {
            // A begin of DateTime.MinValue or an end of DateTime.MaxValue is treated as an unset
            // bound and yields 0.
            if (pBeginTime == DateTime.MinValue || pEndTime == DateTime.MaxValue)
            {
                return 0;
            }

            // Only the year and month fields count and days are ignored, so 2020-11-30 to
            // 2022-02-01 gives (2*12)+(2-11) = 15. An end before the begin gives a negative
            // result.
            int m_Years = pEndTime.Year - pBeginTime.Year;
            int m_Months = pEndTime.Month - pBeginTime.Month;

            return (m_Years * 12) + m_Months;
        }

        public static int getMonths(DateTime? pBeginTime, DateTime? pEndTime)
        {
            if (pBeginTime == null || pEndTime == null)
            {
                return 0;
            }
            return getMonths((DateTime)pBeginTime, (DateTime)pEndTime);
        }

        /// <summary>
        /// 是否为合法时间
        /// </summary>
        /// <param name="pValue">测试值</param>
        /// <returns>结果</returns>
        public static bool isDateTime(object pValue)
        {
            return isDateTimeWR(pValue).mResult == EMYesNo.resultYes;
        }

        public static YesNoResult<DateTime> isDateTimeWR(object pValue)
        {
            if (pValue != null)
            {
                // Object 本身为DateTime
                if (pValue is DateTime)
                {
                    return YesNoResult<DateTime>.createYes(Microsoft.VisualBasic.CompilerServices.Conversions.ToDate(pValue));
                }
                // String 转换为DateTime
                if (pValue is string && DateTime.TryParse(Microsoft.VisualBasic.CompilerServices.Conversions.ToString(pValue), out DateTime _DateTime))
                {
                    return YesNoResult<DateTime>.createYes(_DateTime);
                }
            }
            return YesNoResult<DateTime>.mNo;
        }

        public static string getDateTimeText(object pValue)
        {
            if (pValue == null)
            {
                return string.Empty;
            }

            YesNoResult<DateTime> m_Valid = isDateTimeWR(pValue);

            // Unparsable input takes the else branch and yields whatever text the no-result
            // carries in mInfo.
            if (m_Valid.mResult == EMYesNo.resultYes)
            {
                return m_Valid.mValue.ToString();
            }
            else
            {
                return m_Valid.mInfo;
            }
        }
    }
}
