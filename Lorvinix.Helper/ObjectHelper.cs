/*
 * Renders any object as text through Visual Basic's Conversions.ToString, returning the literal
 * "Null" for a null reference.
 */
using Microsoft.VisualBasic.CompilerServices;

namespace Lorvinix.Helper
{
    public class ObjectHelper
    {
        public static string toStr(object pObject)
        {
            if (pObject == null)
            {
                return "Null";
            }
            return Conversions.ToString(pObject);
        }
    }
}
