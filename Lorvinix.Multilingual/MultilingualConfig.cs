/*
 * Holds the language choice that is stored as JSON. Because serialization is opt-in, only
 * mLanguage is written; mChanged stays in memory and marks a switch that has not been saved yet.
 * mLanguageEM converts the stored string to an EMLanguage value and back, and defaults to cn.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using Newtonsoft.Json;
using System;

namespace Lorvinix.Multilingual
{
    /// <summary>
    /// 語系配置
    /// </summary>
    [JsonObject(MemberSerialization.OptIn)]
    public class MultilingualConfig
    {
        public MultilingualConfig()
        {
            mLanguage = EMLanguage.cn.ToString();
        }

        /// <summary>目前語系</summary>
        [JsonProperty]
        public String mLanguage { get; set; }

        /// <summary>語系是否有改變過 </summary>
        public Boolean mChanged { get; set; }

        /// <summary>目前語系的列舉值</summary>
        public EMLanguage mLanguageEM
        {
            get
            {
                EMLanguage lang = EMLanguage.cn;
                // An unparsable mLanguage falls back to cn.
                if (!Enum.TryParse(mLanguage, true, out lang)) lang = EMLanguage.cn;
                return lang;
            }
            set
            {
                // Zero is not an EMLanguage member (cn is 1, en is 2), so default(EMLanguage) is
                // ignored. Setting the language already stored, compared case-insensitively,
                // leaves mChanged as it is.
                if ((int)value != 0)
                {
                    String lang = value.ToString();
                    if (!StringComparer.CurrentCultureIgnoreCase.Equals(mLanguage, lang))
                    {
                        mLanguage = lang;
                        mChanged = true;
                    }
                }
            }
        }
    }
}
