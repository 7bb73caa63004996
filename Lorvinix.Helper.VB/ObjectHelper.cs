/*
 * Converts any object to text with Visual Basic string conversion, returning the word Null for a
 * null reference.
 */
using Microsoft.VisualBasic;
using Microsoft.VisualBasic.CompilerServices;
using System.Diagnostics.CodeAnalysis;

namespace Lorvinix.Helper.VB
{
    [SuppressMessage("ReSharper", "InconsistentNaming")]
    public class ObjectHelper
    {
        public static string toStr(object pObject)
        {
            if (pObject is null)
            {
                return "Null";
            }
            else
            {
                return Conversions.ToString(pObject);
            }
        }
    }
}
