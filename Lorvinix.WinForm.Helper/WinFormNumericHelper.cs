/*
 * Numbers of type Int32, Double or Decimal are converted to Decimal and passed, together with a
 * NumericUpDown's Maximum and Minimum, to the inherited NumericHelper.getInnerValue. The setters
 * assign the result to the control's Value, while the getters return it to the caller.
 */
using Lorvinix.Helper;
using System;
using System.Windows.Forms;

namespace Lorvinix.WinForm.Helper
{
    public class WinFormNumericHelper : NumericHelper
    {
        public static void setInnerValue(Int32 pValue, NumericUpDown pControl)
        {
            // A null control is skipped silently.
            if (pControl != null)
            {
                // NumericUpDown.Value throws ArgumentOutOfRangeException for numbers outside
                // Minimum..Maximum, so the helper's result must fall within that range.
                pControl.Value = NumericHelper.getInnerValue(Convert.ToDecimal(pValue), pControl.Maximum, pControl.Minimum);
            }
        }

        public static void setInnerValue(Double pValue, NumericUpDown pControl)
        {
            if (pControl != null)
            {
                // Convert.ToDecimal throws OverflowException for NaN, infinity, or doubles outside
                // the Decimal range.
                pControl.Value = NumericHelper.getInnerValue(Convert.ToDecimal(pValue), pControl.Maximum, pControl.Minimum);
            }
        }

        public static void setInnerValue(Decimal pValue, NumericUpDown pControl)
        {
            if (pControl != null)
            {
                pControl.Value = NumericHelper.getInnerValue(pValue, pControl.Maximum, pControl.Minimum);
            }
        }


        /// <summary>
        /// Unlike the setters, the getters do not check for null, so pControl must not be null.
        /// </summary>
        public static Double getInnerValue(Double pValue, NumericUpDown pControl)
        {
            return (Double)NumericHelper.getInnerValue(Convert.ToDecimal(pValue), pControl.Maximum, pControl.Minimum);
        }


        public static Decimal getInnerValue(Decimal pValue, NumericUpDown pControl)
        {
            return NumericHelper.getInnerValue(pValue, pControl.Maximum, pControl.Minimum);
        }
    }
}
