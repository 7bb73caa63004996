/*
 * Checks strings against fixed regular-expression shapes (phone, email, postcode, ID numbers,
 * codes, free text, numbers, dates and times) and returns whether they match. Most two-argument
 * checks also write a message built from the caller's label into the static info field when the
 * match fails, so a caller tests the result and then reads info. A passing check never clears
 * info. Single-argument overloads either delegate with a default label or match without touching
 * info, and isNameString and isAddressString do not set info even though they take a label.
 * Regex.IsMatch throws on a null input.
 */
using System;
using System.Text.RegularExpressions;

namespace Lorvinix.DBProxy
{
    public class CheckAgent
    {
        /// <summary>
        /// Holds the message from the most recent failed check, shared by all callers; it is only
        /// meaningful right after a false return.
        /// </summary>
        public static string info = "";
        public static bool isPhoneString(string phone, string msg)
        {
            // Accepts an optional '(', up to five digits, an optional '-' or ')', three to ten
            // digits, an optional '-', and up to five more digits; "(010)12345678" and plain
            // "12345" both match.
            if (!Regex.IsMatch(phone, "^\\(?[\\d]{0,5}[-\\)]?\\d{3,10}-?\\d{0,5}$", RegexOptions.IgnoreCase))
            {
                info = msg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isEmailString(string email, string msg)
        {
            // Accepts one to twenty word characters on each side of '@' and a single dot in the
            // domain, so a local part with a dot or a domain with two dots fails.
            if (!Regex.IsMatch(email, "^\\w{1,20}@\\w{1,20}\\.\\w{1,10}$", RegexOptions.IgnoreCase))
            {
                info = msg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isPostcodeString(string strPostcode, string msg)
        {
            if (!Regex.IsMatch(strPostcode, "^\\d{2,8}$", RegexOptions.IgnoreCase))
            {
                info = msg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isPersonIDString(string strID, string msg)
        {
            // Only 15 to 20 digits; an ID ending in a letter fails.
            if (!Regex.IsMatch(strID, "^\\d{15,20}$", RegexOptions.IgnoreCase))
            {
                info = msg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isNOString(string strNO, string msg)
        {//编号
            // The lower bound of zero lets an empty string pass.
            if (!Regex.IsMatch(strNO, "^[\\w#\\.-]{0,20}$", RegexOptions.IgnoreCase))
            {
                info = msg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isSNString(string sn, string msg)
        {
            // Exactly 18 word characters; this failure message differs from the others.
            if (!Regex.IsMatch(sn, "^[\\w]{18}$", RegexOptions.IgnoreCase))
            {
                info = msg + " not meet the requirements.";
                return false;
            }
            return true;
        }
        public static bool isCodeString(string strCode, string msg)
        {
            // Allows both ASCII and full-width parentheses, between 1 and 20 characters.
            if (!Regex.IsMatch(strCode, "^[\\w#\\.@\\-\\+\\(\\)\\（\\）]{1,20}$", RegexOptions.IgnoreCase))
            {
                info = msg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isNameString(string strName, string msg)
        {
            // Returns the match only; a failure leaves info unchanged.
            return Regex.IsMatch(strName, @"^[\w\.#\s\(\)\（\）]{1,50}$", RegexOptions.IgnoreCase);
        }

        public static Boolean isAddressString(string strCode)
        {
            // Delegates with a default label that the callee does not use.
            return isAddressString(strCode, "Address");
        }
        public static bool isAddressString(string strCode, string msg)
        {//字符地址
            // Zero to 100 characters, so an empty address passes.
            return Regex.IsMatch(strCode, @"^[\w\.#\s]{0,100}$", RegexOptions.IgnoreCase);
        }
        public static bool isRemarkString(string strRemark, string msg)
        {
            // Allows line breaks and full-width comma and period, up to 200 characters; empty
            // passes.
            if (!Regex.IsMatch(strRemark, "^[\\w\\.#\\s\\r\\n@\\-，。]{0,200}$", RegexOptions.IgnoreCase))
            {
                info = msg + " contains disallowed data";
                return false;
            }
            return true;
        }
        /// <summary>
        /// //备注
        /// </summary>
        /// <param name="strRemark"></param>
        /// <returns></returns>
        public static bool isRemarkString(string strRemark)
        {
            return isRemarkString(strRemark, "Remark");
        }
        public static bool isContentString(string strValue, string showMsg)
        {
            // The class lacks \s but lists \r and \n, so "a b" fails while "a\r\nb" passes.
            if (!Regex.IsMatch(strValue, "^[\\w#\\.\\r\\n@\\-，。]{1,1000}$", RegexOptions.IgnoreCase))
            {
                info = showMsg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isMessageString(string strValue, string showMsg)
        {
            // Same as the content check but whitespace is allowed and the limit is 10000
            // characters.
            if (!Regex.IsMatch(strValue, "^[\\w#\\.\\s\\r\\n@\\-，。]{1,10000}$", RegexOptions.IgnoreCase))
            {
                info = showMsg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isDocumentString(string strValue, string showMsg)
        {
            // The * quantifier sets no length limit and lets an empty string pass.
            if (!Regex.IsMatch(strValue, @"^[\w#\.\s\r\n@\-，。]*$", RegexOptions.IgnoreCase))
            {
                info = showMsg + " contains disallowed data";
                return false;
            }
            return true;
        }

        public static bool isTheString(String strValue, String showMsg, int len, Boolean need)
        {
            // need sets the minimum length: 1 when the value is required, otherwise 0.
            int m = need ? 1 : 0;
            string pattern = null;
            if (len > 0)
            {
                // For example len 30 with need true builds the quantifier {1,30}.
                pattern = "^[\\w#\\.\\s\\r\\n@\\-，。]{" + m + "," + len + "}$";
            }
            else
            {
                // A len of zero or less means no upper bound: + when required, * otherwise.
                string mm = need ? "+" : "*";
                pattern = "^[\\w#\\.\\s\\r\\n@\\-，。]" + mm + "$";
            }
            if (!Regex.IsMatch(strValue, pattern, RegexOptions.IgnoreCase))
            {
                info = showMsg + " contains disallowed data";
                return false;
            }
            return true;
        }
        public static bool isBoolString(string strBool, string msg)
        {
            // IgnoreCase lets "TRUE" and "False" pass; "yes" fails.
            if (!Regex.IsMatch(strBool, @"^([01]|true|false)$", RegexOptions.IgnoreCase))
            {
                info = "Unrecognized Boolean value:" + msg;
                return false;
            }
            return true;
        }
        public static bool isIntString(string strInt, string msg)
        {

            // Digits and hyphens in any position, so "12-3" or "-" alone passes; the value's range
            // is not checked.
            if (!Regex.IsMatch(strInt, @"^[\d\-]+$", RegexOptions.IgnoreCase))
            {
                info = "Invalid integer:" + msg;
                return false;
            }
            return true;
        }
        public static Boolean isIntString(string str1)
        {
            return Regex.IsMatch(str1, @"^[\d\-]+$", RegexOptions.IgnoreCase);
        }

        public static bool isFloatString(string strFloat, string msg)
        {
            // Digits, comma, dot and hyphen in any order, so "1,234.5" passes and so does "..".
            if (!Regex.IsMatch(strFloat, @"^[\d,.\-]+$", RegexOptions.IgnoreCase))
            {
                info = "Invalid digit:" + msg;
                return false;
            }
            return true;
        }
        public static Boolean isFloatString(string str1)
        {
            return Regex.IsMatch(str1, @"^[\d\-,.]+$", RegexOptions.IgnoreCase);
        }
        public static Boolean isAgeString(string strAge)
        {
            // The short-circuit && runs Convert.ToInt32 only on one to three digit strings, so it
            // cannot throw; accepted range is 1 to 199, so "0" and "200" fail.
            return (Regex.IsMatch(strAge, @"^\d{1,3}$", RegexOptions.IgnoreCase)
                && (Convert.ToInt32(strAge) > 0 && Convert.ToInt32(strAge) < 200));
        }

        public static Boolean IsBinaryString(string str1)
        {
            // One or more 0 or 1 characters; an empty string fails.
            return Regex.IsMatch(str1, @"^[01]+$", RegexOptions.IgnoreCase);
        }

        public static bool IsBinaryString(string str1, string msg)
        {
            if (!Regex.IsMatch(str1, @"^[01]+$", RegexOptions.IgnoreCase))
            {
                info = "Invalid digit:" + msg;
                return false;
            }
            return true;
        }
        public static Boolean isDateString(string str1)
        {
            // Two- or four-digit year and one- or two-digit month and day; only the shape is
            // checked, so month 13 or day 40 passes.
            return Regex.IsMatch(str1, @"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}$", RegexOptions.IgnoreCase);
        }
        public static bool isDateString(string str1, string msg)
        {
            // 验证格式为xxxx-xx-xx
            if (!Regex.IsMatch(str1, @"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}$", RegexOptions.IgnoreCase))
            {
                info = msg + " unrecognized date format!";
                return false;
            }
            return true;
        }
        public static Boolean isTimeString(string str1)
        {
            // Seconds allow zero digits, so a trailing colon with no seconds passes.
            return Regex.IsMatch(str1, @"^\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase);
        }
        public static Boolean isDateTimeString(string str1)
        {
            // Zero to five whitespace characters separate date and time, so no separator is
            // required.
            return Regex.IsMatch(str1, @"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}\s{0,5}\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase);
        }
        public static bool isDateTimeString(string str1, string msg)
        {
            // 验证格式为xxxx-xx-xx
            if (!Regex.IsMatch(str1, @"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}\s{0,5}\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase))
            {
                info = msg + " unrecognized date format!";
                return false;
            }
            return true;
        }
    }
}
