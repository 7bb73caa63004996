/*
 * Checks the VB helper forms: decimal parsing that reports its value or a failure through a result
 * object, date detection and month counting, and keeping a value inside a NumericUpDown's Minimum
 * and Maximum.
 */
using System;
using System.Windows.Forms;
using Lorvinix.Contracts.Share;
using Lorvinix.Helper.VB;
using Xunit;

namespace Lorvinix.Helper.VB.Tests
{
    // Lorvinix.Helper.VB's own forms of the helpers: the checks that go through the share
    // module's results, and clamping to a NumericUpDown.
    public class HelperVBTests
    {
        [Fact]
        public void ResultBasedHelpersReadTheResult()
        {
            // With two places, 2.345 gives 2.34 and not 2.35, so the value is cut rather than
            // rounded.
            Assert.Equal(2.34m, NumericHelper.getDecimalNumericWR("2.345", 2).mValue);
            Assert.Equal(EMSuccessFail.resultFail, NumericHelper.getDecimalNumericWR("x", 2).mResult);
            Assert.True(DateTimeHelper.isDateTime("2020-05-06"));
            Assert.False(DateTimeHelper.isDateTime(42));
            // Month span is 2 * 12 + (2 - 11) = 15.
            Assert.Equal(15, DateTimeHelper.getMonths(new DateTime(2020, 11, 1), new DateTime(2022, 2, 28)));
        }

        [Fact]
        public void InnerValueFollowsTheControlRange()
        {
            var lControl = new NumericUpDown { Minimum = 0, Maximum = 50 };
            // 80 is above Maximum 50, so the control takes 50. Likewise -4 below Minimum 0 gives
            // 0.
            NumericHelper.setInnerValue(80.0, lControl);
            Assert.Equal(50m, lControl.Value);
            Assert.Equal(0.0, NumericHelper.getInnerValue(-4.0, lControl));
            // A blank string counts as numeric when the second argument is true.
            Assert.True(NumericHelper.isNumeric(" ", true));
        }
    }
}
