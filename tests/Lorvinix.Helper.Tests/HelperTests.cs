/*
 * Checks NumericHelper and DateTimeHelper. The number checks cover reading text as numbers, with
 * blank counted as zero only when asked, and rounding to decimals and integers. They also cover
 * clamping to a range, closeness and sign checks, format patterns with digit limits, and default
 * bounds by type. The date checks cover calendar month counts and the reading of date values and
 * date text.
 */
using System;
using Lorvinix.Contracts.Share;
using Lorvinix.Helper;
using Xunit;

namespace Lorvinix.Helper.Tests
{
    // The rules of Lorvinix.Helper that the jobs rest on: number checks and conversions, clamping,
    // month spans and date checks.
    public class HelperTests
    {
        [Fact]
        public void IsNumericTakesBlankAsZeroOnlyWhenAsked()
        {
            Assert.False(NumericHelper.isNumeric("  "));
            // The second argument makes blank text count as zero, but null stays non-numeric even
            // then.
            Assert.True(NumericHelper.isNumeric("  ", true));
            Assert.False(NumericHelper.isNumeric(null, true));
            // Spaces around the number are ignored, and a NaN double is not numeric.
            Assert.True(NumericHelper.isNumeric(" 12.5 "));
            Assert.False(NumericHelper.isNumeric(double.NaN));
            Assert.False(NumericHelper.isNumeric("12a"));
            // Text that is not a number gives NaN instead of throwing, and blank text gives 0 when
            // blank is allowed.
            Assert.True(double.IsNaN(NumericHelper.getDoubleNumeric("x")));
            Assert.Equal(0, NumericHelper.getDoubleNumeric("", true));
        }

        [Fact]
        public void GetDecimalNumericWRRoundsOrFailsWithTheValue()
        {
            var lOk = NumericHelper.getDecimalNumericWR("2.345", 2);
            Assert.Equal(EMSuccessFail.resultSuccess, lOk.mResult);
            // Rounding 2.345 to 2 places gives 2.34, because the midpoint goes to the even digit
            // 4.
            Assert.Equal(2.34m, lOk.mValue);
            var lBad = NumericHelper.getDecimalNumericWR("abc");
            Assert.Equal(EMSuccessFail.resultFail, lBad.mResult);
            // On failure mInfo starts with the text that could not be read.
            Assert.StartsWith("abc", lBad.mInfo);
            // With blank-as-zero, null comes back as a successful zero value.
            Assert.Equal(0m, NumericHelper.getDecimalNumericWR(null, true).mValue);
        }

        [Fact]
        public void GetIntNumericRoundsAFractionalStringHalfToEven()
        {
            // A midpoint goes to the even integer, so 2.5 gives 2 and 3.5 gives 4, while 12.7 with
            // spaces rounds to 13.
            Assert.Equal(2, NumericHelper.getIntNumeric("2.5"));
            Assert.Equal(4, NumericHelper.getIntNumeric("3.5"));
            Assert.Equal(13, NumericHelper.getIntNumeric(" 12.7 ", true));
        }

        [Fact]
        public void GetInnerValueClampsToMaxThenMin()
        {
            // The arguments are value, max and min: 15 clamps to 10, -3 clamps to 0, and 4.5 stays
            // as it is.
            Assert.Equal(10, NumericHelper.getInnerValue(15, 10, 0));
            Assert.Equal(0m, NumericHelper.getInnerValue(-3m, 10m, 0m));
            Assert.Equal(4.5, NumericHelper.getInnerValue(4.5, 10.0, 0.0));
            // 1.00 and 1.04 differ by 0.04, which is within 0.05; -1 and 2 are not on the same
            // side.
            Assert.True(NumericHelper.isCloseNumbers(1.00m, 1.04m, 0.05m));
            Assert.False(NumericHelper.isSameSide(-1m, 2m));
        }

        [Fact]
        public void FormatChecksFollowTheirPatterns()
        {
            Assert.True(NumericHelper.isIntFormat("-12"));
            // A trailing decimal point with no digits after it is not a float format.
            Assert.False(NumericHelper.isFloatFormat("1."));
            Assert.True(NumericHelper.isIntFormat("12", 2, 4, false));
            // Within limits of 2 and 4, "12" passes and "12345" fails, and a limit of -1 fails
            // even "12".
            Assert.False(NumericHelper.isIntFormat("12345", 2, 4, false));
            Assert.False(NumericHelper.isIntFormat("12", -1, 4, false));
            Assert.True(NumericHelper.IsFloatFormat("123.45", 3, 2, false));
            Assert.False(NumericHelper.isRationalNumeric("40000"));
            Assert.Equal(short.MaxValue, NumericHelper.getDefaultMaxValue(typeof(float)));
            Assert.Equal(decimal.Zero, NumericHelper.getDefaultMinValue(typeof(byte)));
        }

        [Fact]
        public void GetMonthsCountsCalendarMonths()
        {
            // Months are 12 times the year difference plus the month difference, with days
            // ignored: two years give 24, plus 3 minus 11 gives 16, and the last day of one month
            // to the first of the next gives 1.
            Assert.Equal(16, DateTimeHelper.getMonths(new DateTime(2019, 11, 30), new DateTime(2021, 3, 1)));
            Assert.Equal(1, DateTimeHelper.getMonths(new DateTime(2020, 1, 31), new DateTime(2020, 2, 1)));
            // An end before the start gives a negative count. MinValue or null as the start gives
            // 0.
            Assert.Equal(-2, DateTimeHelper.getMonths(new DateTime(2020, 3, 1), new DateTime(2020, 1, 1)));
            Assert.Equal(0, DateTimeHelper.getMonths(DateTime.MinValue, new DateTime(2020, 1, 1)));
            Assert.Equal(0, DateTimeHelper.getMonths(null, (DateTime?)new DateTime(2020, 1, 1)));
        }

        [Fact]
        public void DateTimeChecksAcceptDatesAndDateText()
        {
            Assert.True(DateTimeHelper.isDateTime(new DateTime(2020, 5, 6)));
            // Text in a date-and-time form is accepted, and isDateTimeWR hands back the parsed
            // value in mValue.
            Assert.True(DateTimeHelper.isDateTime("2020-05-06 10:00"));
            Assert.False(DateTimeHelper.isDateTime("tomorrow"));
            Assert.Equal(new DateTime(2020, 5, 6, 10, 0, 0), DateTimeHelper.isDateTimeWR("2020-05-06 10:00").mValue);
            // A null date gives an empty string.
            Assert.Equal(string.Empty, DateTimeHelper.getDateTimeText(null));
        }
    }
}
