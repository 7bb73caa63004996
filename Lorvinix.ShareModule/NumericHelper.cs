/*
 * Tests whether value.ToString() parses as a double under the current culture; a null value throws
 * NullReferenceException.
 */
namespace Lorvinix.ShareModule
{
    using System;

    internal class NumericHelper
    {
        public static Boolean isNumeric(Object value)
        {
            double result;
            return Double.TryParse(value.ToString(), out result);
        }
    }
}
