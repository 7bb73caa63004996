/*
 * Converts byte arrays to uppercase hexadecimal text, two characters per byte, in two ways: a loop
 * over a lookup table and a loop that appends formatted bytes. Both give the same output.
 */
using System;
using System.Text;
using Lorvinix.ShareModule;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 提供byte和16进制表达的string之间的转换
    /// </summary>
    public class BinaryAccess
    {
        /// <summary>
        /// The index is a 4-bit value from 0 to 15, so these sixteen entries cover every nibble.
        /// </summary>
        private static char[] hexDigits = {
                  '0', '1', '2', '3', '4', '5', '6', '7',
                  '8', '9', 'A', 'B', 'C', 'D', 'E', 'F'};
        /// <summary>
        /// 把byte数组转化为16进制表达的字符串
        /// </summary>
        /// <param name="bytes">byte数组</param>
        /// <returns>16进制string</returns>
        public static string ToHexString(byte[] bytes)
        {
            // Each byte gives exactly two characters, so the array is sized once and filled in
            // place. A null array throws here.
            char[] chars = new char[bytes.Length*2];
            for (int i=0; i<bytes.Length; i++)
            {
                int b = bytes[i];
                // The high nibble is written first, then the low one, so 0xAB becomes 'A' then
                // 'B'.
                chars[i*2] = hexDigits[b >> 4];
                chars[i*2 + 1] = hexDigits[b & 0xF];
            }
            return new string(chars);
        }
        /// <summary>
        /// 把16个字符的16进制二进制数组转化为32个字符的字符串
        /// </summary>
        /// <param name="bytes">byte数组</param>
        /// <returns>16进制string</returns>
        public static string BytesToHexString(byte[] bytes)
        {
            // 64 is only a starting capacity, and the builder grows for arrays longer than 32
            // bytes.
            StringBuilder HexString = new StringBuilder(64);

            for (int counter = 0; counter < bytes.Length; counter++)
            {
                // X2 pads to two uppercase digits, so 0x0A becomes "0A", matching ToHexString's
                // output.
                HexString.Append(String.Format("{0:X2}", bytes[counter]));
            }

            return HexString.ToString();
        }
    }
}
