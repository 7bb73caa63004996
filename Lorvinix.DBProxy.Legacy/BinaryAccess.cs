/*
 * Turns a byte array into uppercase hex, two characters per byte in array order; the two methods
 * give the same text, one by table lookup and one by X2 formatting.
 */
using System;

namespace Lorvinix.DBProxy
{
    public class BinaryAccess
    {
        private static char[] hexDigits = {
            '0', '1', '2', '3', '4', '5', '6', '7',
            '8', '9', 'A', 'B', 'C', 'D', 'E', 'F'};
        public static string ToHexString(byte[] bytes)
        {
            char[] chars = new char[bytes.Length * 2];
            for (int i = 0; i < bytes.Length; i++)
            {
                int b = bytes[i];
                // The high nibble comes first, so byte 0x3C becomes '3' then 'C'.
                chars[i * 2] = hexDigits[b >> 4];
                chars[i * 2 + 1] = hexDigits[b & 0xF];
            }
            return new string(chars);
        }
        public static string BytesToHexString(byte[] bytes)
        {
            System.Text.StringBuilder sb = new System.Text.StringBuilder(64);
            for (int i = 0; i < bytes.Length; i++)
            {
                sb.Append(String.Format("{0:X2}", bytes[i]));
            }
            return sb.ToString();
        }
    }
}
