/*
 * Static checks that accept or reject a form field by matching the whole string against a fixed
 * regular expression. When the match fails, every overload that takes a message, except
 * isNameString and isAddressString, writes that message plus a fixed suffix into the shared static
 * info field and returns false. The other overloads only return the match result. info is never
 * cleared on success, so a caller has to read it right after a false result, before another
 * failing check overwrites it. Every pattern is anchored with ^ and $, and a null input makes
 * Regex.IsMatch throw ArgumentNullException.
 */
using System;
using System.Text.RegularExpressions;

namespace Lorvinix.DBProxy
{
    /// <summary>
    /// 字段校验类
    /// </summary>
    public class CheckAgent
    {
        /// <summary>
        /// Static, so it is shared by all callers and threads, and it holds whatever the most
        /// recent failing check wrote.
        /// </summary>
        public static string info = "";
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="phone"></param>
        /// <returns></returns>
        public static bool isPhoneString(string phone, string msg)
        {
            // The pattern allows an optional '(', up to five leading digits, an optional '-' or
            // ')', then 3 to 10 digits, an optional '-' and up to five more digits. "(12)3456789"
            // and "12-3456789-12" both match, while a space anywhere fails.
            Regex r0 = new Regex(@"^\(?[\d]{0,5}[-\)]?\d{3,10}-?\d{0,5}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(phone))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="email"></param>
        /// <returns></returns>
        public static bool isEmailString(string email, string msg)
        {
            // The pattern is one run of word characters, '@', another run, a single dot and a
            // final run, capped at 20, 20 and 10 characters. A dot before '@' or a second dot
            // after it makes the match fail.
            Regex r0 = new Regex(@"^\w{1,20}@\w{1,20}\.\w{1,10}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(email))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="strPostcode"></param>
        /// <returns></returns>
        public static bool isPostcodeString(string strPostcode, string msg)
        {
            // Digits only, two to eight of them.
            Regex r0 = new Regex(@"^\d{2,8}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strPostcode))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="strID"></param>
        /// <returns></returns>
        public static bool isPersonIDString(string strID, string msg)
        {
            // Digits only, 15 to 20 of them, so any letter fails.
            Regex r0 = new Regex(@"^\d{15,20}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strID))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 编号,答复(邮编,编号,证件号)
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.-@ ()
        /// </summary>
        /// <param name="strNO"></param>
        /// <returns></returns>
        public static bool isNOString(string strNO, string msg)
        {
            // The {0,20} count lets an empty string pass. Allowed characters are word characters,
            // '#', '.' and '-'.
            Regex r0 = new Regex(@"^[\w#\.-]{0,20}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strNO))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }

            return true;
        }
        /// <summary>
        /// 编号,答复(邮编,编号,证件号)
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.-@ ()
        /// </summary>
        /// <param name="sn"></param>
        /// <returns></returns>
        public static bool isSNString(string sn, string msg)
        {
            // Exactly 18 word characters with no punctuation. The failure suffix written to info
            // differs from the other checks.
            Regex r0 = new Regex(@"^[\w]{18}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(sn))
            {
                CheckAgent.info = msg + "不符合系统要求.";
                return false;
            }

            return true;
        }
        /// <summary>
        /// 编号,答复(邮编,编号,证件号)
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.-@ ()
        /// </summary>
        /// <param name="strCode"></param>
        /// <returns></returns>
        public static bool isCodeString(string strCode, string msg)
        {
            // Accepts one to twenty characters: word characters, # . @ - +, and both ASCII and
            // full-width parentheses. IgnoreCase changes nothing here because \w already covers
            // both cases.
            Regex r0 = new Regex(@"^[\w#\.\@\-\+\(\)\（\）]{1,20}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strCode))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }

            return true;
        }
        /// <summary>
        /// /验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.-() <>
        /// </summary>
        /// <param name="strName"></param>
        /// <returns></returns>
        public static bool isNameString(string strName, string msg)
        {
            // Allows whitespace, '.', '#' and both kinds of parentheses, up to 50 characters. .NET
            // \w covers Unicode letters, so Chinese names pass. msg is unused and info is not set
            // on failure.
            Regex r0 = new Regex(@"^[\w\.#\s\(\)\（\）]{1,50}$", RegexOptions.IgnoreCase);
            return r0.IsMatch(strName);
        }
        /// <summary>
        /// /验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.-() <>
        /// </summary>
        /// <param name="strCode"></param>
        /// <returns></returns>
        public static bool isAddressString(string strCode)
        {
            // Supplies a fixed label, but the two-argument overload never writes a label into
            // info, so it has no effect.
            return CheckAgent.isAddressString(strCode, "地址");
        }
        /// <summary>
        /// /验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.-() <>
        /// </summary>
        /// <param name="strCode"></param>
        /// <returns></returns>
        public static bool isAddressString(string strCode, string msg)
        {
            // Empty input passes because of {0,100}. Only word characters, '.', '#' and whitespace
            // are allowed, so commas or hyphens fail.
            Regex r0 = new Regex(@"^[\w\.#\s]{0,100}$", RegexOptions.IgnoreCase);
            return r0.IsMatch(strCode);
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.@-，为 换行，回车
        /// </summary>
        /// <param name="strRemark"></param>
        /// <returns></returns>
        public static bool isRemarkString(string strRemark, string msg)
        {
            // \s already includes \r and \n. The set also allows '@', '-', and the full-width
            // comma and full stop, and an empty remark passes.
            Regex r0 = new Regex(@"^[\w\.#\s\r\n@\-，。]{0,200}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strRemark))
            {
                CheckAgent.info = msg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.@-
        /// </summary>
        /// <param name="strRemark"></param>
        /// <returns></returns>
        public static bool isRemarkString(string strRemark)
        {
            return CheckAgent.isRemarkString(strRemark, "备注");
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.@-，为 换行，回车
        /// </summary>
        /// <param name="strValue"></param>
        /// <returns></returns>
        public static bool isContentString(string strValue, string showMsg)
        {
            // \s is not in this set, so spaces and tabs fail while \r and \n pass, and at least
            // one character is required.
            Regex r0 = new Regex(@"^[\w#\.\r\n@\-，。]{1,1000}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.@-，为 换行，回车
        /// </summary>
        /// <param name="strValue"></param>
        /// <returns></returns>
        public static bool isMessageString(string strValue, string showMsg)
        {
            // Same character set as isRemarkString, with a length of 1 to 10000.
            Regex r0 = new Regex(@"^[\w#\.\s\r\n@\-，。]{1,10000}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.@-，为 换行，回车
        /// </summary>
        /// <param name="strValue"></param>
        /// <returns></returns>
        public static bool isDocumentString(string strValue, string showMsg)
        {
            // No length cap, and * lets an empty string pass.
            Regex r0 = new Regex(@"^[\w#\.\s\r\n@\-，。]*$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为#.@-，为 换行，回车
        /// </summary>
        /// <param name="strValue"></param>
        /// <returns></returns>
        public static bool isTheString(string strValue, string showMsg, int len, bool need)
        {
            // need becomes the minimum count: 1 when a value is required, 0 when it may be empty.
            int i = need ? 1 : 0;
            // With len 10 and need true the pattern is ^[...]{1,10}$. When len is 0 or less, the
            // count is dropped and need chooses '+' (non-empty) or '*' (empty allowed).
            string r = len > 0 ? @"^[\w#\.\s\r\n@\-，。]{" + i.ToString() + "," + len.ToString() + "}$" : @"^[\w#\.\s\r\n@\-，。]" + (need ? "+" : "*") + "$";
            Regex r0 = new Regex(r, RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strValue))
            {
                CheckAgent.info = showMsg + "含有系统不允许数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 0,1,false,true
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="strBool"></param>
        /// <returns></returns>
        public static bool isBoolString(string strBool, string msg)
        {
            // Accepts a single 0 or 1, or true/false in any case such as "TRUE". "10" and "yes"
            // fail.
            Regex r0 = new Regex(@"^([01]{1}|true|false)$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strBool))
            {
                CheckAgent.info = msg + "不是正确的逻辑数据";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 只是整数
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="strInt"></param>
        /// <returns></returns>
        public static bool isIntString(string strInt, string msg)
        {
            // Any non-empty run of digits and hyphens passes. The value is never parsed, so
            // neither its range nor where the hyphen sits is checked.
            Regex r0 = new Regex(@"^[\d\-]+$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strInt))
            {
                CheckAgent.info = msg + "无效整数";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 只是整数
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool isIntString(string str1)
        {
            // Same pattern as the two-argument overload, but info is left untouched.
            Regex r0 = new Regex(@"^[\d\-]+$", RegexOptions.IgnoreCase);
            return r0.IsMatch(str1);
        }
        /// <summary>
        /// 只是数字
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="strFloat"></param>
        /// <returns></returns>
        public static bool isFloatString(string strFloat, string msg)
        {
            // Digits, commas, dots and hyphens in any order, so "1,234.5" passes. Nothing is
            // parsed.
            Regex r0 = new Regex(@"^[\d,.\-]+$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(strFloat))
            {
                CheckAgent.info = msg + "无效数字";
                return false;
            }
            return true;
        }

        /// <summary>
        /// 只是数字
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool isFloatString(string str1)
        {
            Regex r0 = new Regex(@"^[\d\-,.]+$", RegexOptions.IgnoreCase);
            return r0.IsMatch(str1);
        }
        /// <summary>
        /// 只是数字
        /// 验证string是否为%,*,$, ,&,<,>,^,&,[,]
        /// 验证为@-,.() <>
        /// </summary>
        /// <param name="strAge"></param>
        /// <returns></returns>
        public static bool isAgeString(string strAge)
        {
            Regex r0 = new Regex(@"^\d{1,3}$", RegexOptions.IgnoreCase);
            // The pattern is tested first, and && stops there on failure, so Convert.ToInt32 only
            // ever sees one to three digits. The two range tests then keep 1 to 199, so "0" and
            // "250" fail.
            return r0.IsMatch(strAge) && Convert.ToInt32(strAge) > 0 && Convert.ToInt32(strAge) < 200;
        }
        /// <summary>
        /// 验证是否为字符串
        /// 
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool IsBinaryString(string str1)
        {
            // Only the characters 0 and 1, at least one of them.
            Regex r0 = new Regex(@"^[01]+$", RegexOptions.IgnoreCase);
            return r0.IsMatch(str1);
        }
        /// <summary>
        /// 验证是否为字符串
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool IsBinaryString(string str1, string msg)
        {
            Regex r0 = new Regex(@"^[01]+$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(str1))
            {
                CheckAgent.info = msg + "无效数字";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证日期
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool isDateString(string str1)
        {
            // Only the shape is checked: two or four digits, '-', one or two digits, '-', one or
            // two digits. Month and day values are not range-checked.
            Regex r0 = new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}$", RegexOptions.IgnoreCase);
            return r0.IsMatch(str1);
        }
        /// <summary>
        /// 验证日期
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool isDateString(string str1, string msg)
        {
            Regex r0 = new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(str1))
            {
                CheckAgent.info = msg + "非法日期格式!";
                return false;
            }
            return true;
        }
        /// <summary>
        /// 验证时间
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool isTimeString(string str1)
        {
            // Hours and minutes take one or two digits each. The second colon is required, while
            // the seconds digits may be absent.
            Regex r0 = new Regex(@"^\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase);
            return r0.IsMatch(str1);
        }

        /// <summary>
        /// 验证日期加时间
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool isDateTimeString(string str1)
        {
            // Date and time shapes as in isDateString and isTimeString, separated by zero to five
            // whitespace characters, so no space between them is also accepted.
            Regex r0 = new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}\s{0,5}\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase);
            return r0.IsMatch(str1);
        }
        /// <summary>
        /// 验证日期加时间
        /// </summary>
        /// <param name="str1"></param>
        /// <returns></returns>
        public static bool isDateTimeString(string str1, string msg)
        {
            Regex r0 = new Regex(@"^(\d{2}|\d{4})-\d{1,2}-\d{1,2}\s{0,5}\d{1,2}:\d{1,2}:\d{0,2}$", RegexOptions.IgnoreCase);
            if (!r0.IsMatch(str1))
            {
                CheckAgent.info = msg + "非法日期格式!";
                return false;
            }
            return true;
        }
    }
}
