/*
 * Converts byte arrays to uppercase hexadecimal text, two characters per byte, either through a
 * lookup into a shared digit table or through per-byte formatting; both routes give the same
 * string.
 */
using System;
using System.Linq;
using System.Text;
namespace Lorvinix.DBProxy
{
    public class BinaryAccess
    {
        /// <summary>
        /// 二进制转16进制字符串
        /// </summary>
        /// <param name="bytes"></param>
        /// <returns></returns>
        public static string ToHexString(byte[] bytes)
        {
            // A null array throws on Length; an empty array yields an empty string.
            char[] hexArray = new char[bytes.Length * 2];
            for (int i = 0; i < bytes.Length; i++)
            {
                int b = bytes[i];
                // The shift gives the high nibble and the mask the low one, so 0x3C becomes '3'
                // then 'C'.
                hexArray[i * 2] = hexDigits[b >> 4];
                hexArray[i * 2 + 1] = hexDigits[b & 0x0F];
            }
            return new String(hexArray);
        }
        static char[] hexDigits = new char[] { '0', '1', '2', '3', '4', '5', '6', '7', '8', '9', 'A', 'B', 'C', 'D', 'E', 'F' };

        public static string BytesToHexString(byte[] bytes)
        {
            StringBuilder returnStr = new StringBuilder(64);
            for (int i = 0; i < bytes.Length; i++)
            {
                returnStr.Append(string.Format("{0:X2}", bytes[i]));
            }
            return returnStr.ToString();
        }

    }
}
