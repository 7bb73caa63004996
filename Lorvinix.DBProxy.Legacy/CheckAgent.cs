/*
 * Validates entered strings against fixed regular-expression shapes for phone numbers, e-mail,
 * codes, free text, numbers and dates. Most methods return false on a mismatch and write the
 * caller's label plus a fixed suffix into the shared static info field. That field is never
 * cleared on success, so it must be read right after a false result, and it is shared by all
 * callers and threads. Checks cover form only (allowed characters, digit counts, lengths);
 * isAgeString is the one method that also tests the numeric value. A null argument makes
 * Regex.IsMatch throw ArgumentNullException.
 */
namespace Lorvinix.DBProxy
{
    using System;
    using System.Text.RegularExpressions;

    public class CheckAgent
    {
        public static string info = "";

        public static bool isPhoneString(string phone, string msg)
        {
            // The pattern is an optional '(', up to five digits, an optional '-' or ')', 3 to 10
            // digits, an optional '-' and up to five more digits; e.g. "(12)3456" passes as "(",
            // "12", ")", "3456".
            Regex r = new Regex(@"^\(?[\d]{0,5}[-\)]?\d{3,10}-?\d{0,5}$", RegexOptions.IgnoreCase);
            if (!r.IsMatch(phone))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isEmailString(string email, string msg)
        {
            Regex r = new Regex(@"^\w{1,20}@\w{1,20}\.\w{1,10}$", RegexOptions.IgnoreCase);
            if (!r.IsMatch(email))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isPostcodeString(string strPostcode, string msg)
        {
            Regex r = new Regex(@"^\d{2,8}$", RegexOptions.IgnoreCase);
            if (!r.IsMatch(strPostcode))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isPersonIDString(string strID, string msg)
        {
            Regex r = new Regex(@"^\d{15,20}$", RegexOptions.IgnoreCase);
            if (!r.IsMatch(strID))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isNOString(string strNO, string msg)
        {
            // Zero to 20 characters are allowed, so an empty string passes, unlike isCodeString,
            // which needs at least one.
            Regex r = new Regex(@"^[\w#\.-]{0,20}$", RegexOptions.IgnoreCase);
            if (!r.IsMatch(strNO))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isSNString(string sn, string msg)
        {
            // In .NET, \w also matches Unicode letters, digits and underscore, so any 18 such
            // characters pass.
            Regex r = new Regex(@"^[\w]{18}$", RegexOptions.IgnoreCase);
            if (!r.IsMatch(sn))
            {
                CheckAgent.info = msg + "不符合系统要求.";
                return false;
            }
            return true;
        }

        public static bool isCodeString(string strCode, string msg)
        {
            // Both ASCII and full-width parentheses are allowed, within 1 to 20 characters.
            Regex r = new Regex(@"^[\w#\.@\-\+\(\)\（\）]{1,20}$", RegexOptions.IgnoreCase);
            if (!r.IsMatch(strCode))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        /// <summary>
        /// Only the match result is returned; this method and isAddressString leave info unchanged
        /// on failure.
        /// </summary>
        public static bool isNameString(string strName, string msg)
        {
            Regex r = new Regex(@"^[\w\.#\s\(\)\（\）]{1,50}$", RegexOptions.IgnoreCase);
            return r.IsMatch(strName);
        }

        public static bool isAddressString(string strCode)
        {
            return isAddressString(strCode, "地址");
        }
        public static bool isAddressString(string strCode, string msg)
        {
            // Zero to 100 word, dot, hash or whitespace characters are allowed, so empty passes.
            Regex r = new Regex(@"^[\w\.#\s]{0,100}$", RegexOptions.IgnoreCase);
            return r.IsMatch(strCode);
        }

        public static bool isRemarkString(string strRemark, string msg)
        {
            if (!new Regex(@"^[\w\.#\s\r\n@\-，。]{0,200}$", RegexOptions.IgnoreCase).IsMatch(strRemark))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        public static bool isRemarkString(string strRemark)
        {
            return isRemarkString(strRemark, "备注");
        }

        public static bool isContentString(string strValue, string showMsg)
        {
            // The class lists \r and \n but not \s, so a plain space fails here while
            // isMessageString accepts it.
            if (!new Regex(@"^[\w#\.\r\n@\-，。]{1,1000}$", RegexOptions.IgnoreCase).IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isMessageString(string strValue, string showMsg)
        {
            if (!new Regex(@"^[\w#\.\s\r\n@\-，。]{1,10000}$", RegexOptions.IgnoreCase).IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isDocumentString(string strValue, string showMsg)
        {
            // It uses the same character set as isMessageString but with * and no upper bound, so
            // the empty string passes.
            if (!new Regex(@"^[\w#\.\s\r\n@\-，。]*$", RegexOptions.IgnoreCase).IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        /// <summary>
        /// The pattern is built per call: with len &gt; 0 the count is bounded, e.g. len 20 and
        /// need true give {1,20}; with len 0 or below there is no upper bound, and need picks + (at
        /// least one) or * (empty allowed).
        /// </summary>
        public static bool isTheString(string strValue, string showMsg, int len, bool need)
        {
            int minlen = need ? 1 : 0;
            string pattern;
            if (len > 0)
            {
                pattern = @"^[\w#\.\s\r\n@\-，。]{" + minlen + "," + len + "}$";
            }
            else
            {
                string w2 = need ? "+" : "*";
                pattern = @"^[\w#\.\s\r\n@\-，。]" + w2 + "$";
            }
            if (!new Regex(pattern, RegexOptions.IgnoreCase).IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }

        public static bool isBoolString(string strBool, string msg)
        {
            // IgnoreCase lets "TRUE" or "False" pass alongside "0" and "1"; "yes" or "10" fail.
            if (!new Regex(@"^([01]{1}|true|false)$", RegexOptions.IgnoreCase).IsMatch(strBool))
            {
                CheckAgent.info = msg + "不是正确的逻辑数据";
                return false;
            }
            return true;
        }

        public static bool isIntString(string strInt, string msg)
        {
            // Every character must be a digit or '-', with no check on where the minus sits or on
            // Int32 range, so a passing string can still fail to parse.
            if (!new Regex(@"^[\d\-]+$", RegexOptions.IgnoreCase).IsMatch(strInt))
            {
                CheckAgent.info = msg + "无效整数";
                return false;
            }
            return true;
        }

        public static bool isIntString(string str1)
        {
            return new Regex(@"^[\d\-]+$", RegexOptions.IgnoreCase).IsMatch(str1);
        }

        public static bool isFloatString(string strFloat, string msg)
        {
            // Digits, commas, dots and '-' pass in any order and number.
            if (!new Regex(@"^[\d,.\-]+$", RegexOptions.IgnoreCase).IsMatch(strFloat))
            {
                CheckAgent.info = msg + "无效数字";
                return false;
            }
            return true;
        }

        public static bool isFloatString(string str1)
        {
            return new Regex(@"^[\d\-,.]+$", RegexOptions.IgnoreCase).IsMatch(str1);
        }

        public static bool isAgeString(string strAge)
        {
            // Because && short-circuits, Convert.ToInt32 only sees 1 to 3 digit strings and cannot
            // hit a format error; the value must then be 1 to 199, so "0" and "250" fail.
            return (Regex.IsMatch(strAge, @"^\d{1,3}$", RegexOptions.IgnoreCase) && (Convert.ToInt32(strAge) > 0) && (Convert.ToInt32(strAge) < 200));
        }

        public static bool IsBinaryString(string str1)
        {
            // Only a non-empty run of 0s and 1s passes.
            return new Regex(@"^[01]+$", RegexOptions.IgnoreCase).IsMatch(str1);
        }
        public static bool IsBinaryString(string str1, string msg)
        {
            if (!new Regex(@"^[01]+$", RegexOptions.IgnoreCase).IsMatch(str1))
            {
                CheckAgent.info = msg + "无效数字";
                return false;
            }
            return true;
        }

        public static bool isDateString(string str1)
        {
            // Only the shape is checked: two or four leading digits, then one or two digits for
            // each later part, so "12-40-99" passes.
            return new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}$", RegexOptions.IgnoreCase).IsMatch(str1);
        }
        public static bool isDateString(string str1, string msg)
        {
            if (!new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}$", RegexOptions.IgnoreCase).IsMatch(str1))
            {
                CheckAgent.info = msg + "非法日期格式!";
                return false;
            }
            return true;
        }

        public static bool isTimeString(string str1)
        {
            // Seconds take zero to two digits, so "8:5:" passes.
            return new Regex(@"^\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase).IsMatch(str1);
        }
        public static bool isDateTimeString(string str1)
        {
            // The date and time shapes above are joined by zero to five whitespace characters.
            return new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}\s{0,5}\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase).IsMatch(str1);
        }
        public static bool isDateTimeString(string str1, string msg)
        {
            if (!new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}\s{0,5}\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase).IsMatch(str1))
            {
                CheckAgent.info = msg + "非法日期格式!";
                return false;
            }
            return true;
        }
    }
}
