/*
 * Finds, loads, saves and applies a JSON language configuration. The constructor starts from a
 * default MultilingualConfig, then loadJsonConfigFile uses createJsonConfigFilePath to find the
 * file and replaces mConfig with the deserialized copy. saveConfig writes mConfig back to the path
 * found by the same search and clears mChanged. applyCultureByConfig turns mConfig.mLanguage into
 * the current thread's culture. The private steps report their outcome as SuccessFailResult
 * values, and the constructor turns a failure into an exception.
 */
using Lorvinix.Contracts.Share;
using Lorvinix.ShareModule;
using Newtonsoft.Json;
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Threading;

namespace Lorvinix.Multilingual
{
    /// <summary>
    /// The numbering starts at 1, which lets MultilingualConfig treat 0 as "no language" and ignore
    /// it.
    /// </summary>
    public enum EMLanguage
    {
        [SRDescriptionAttribute(typeof(MultiLangualEnum), "rEMLanguage_cn")] cn = 1,
        [SRDescriptionAttribute(typeof(MultiLangualEnum), "rEMLanguage_en")] en = 2,
    }

    public class MultilingualHelper
    {
        /// <summary>語系配置 </summary>
        public MultilingualConfig mConfig;

        public String mLanguage
        {
            get
            {
                // When mConfig is null this returns an empty string and the setter does nothing.
                if (mConfig != null) return mConfig.mLanguage;
                return "";
            }
            set
            {
                if (mConfig != null) mConfig.mLanguage = value;
            }
        }

        /// <summary>語系配置檔案的檔名</summary>
        public String mJsonFileName { get; set; }

        /// <summary>語系配置檔案的檔名的上層目錄，
        /// 例如為0表示與執行檔相同目錄，1表示上層目錄...
        /// </summary>
        public Byte mJsonFileParentLevel { get; set; }

        public MultilingualHelper() : this(0)
        {

        }

        public MultilingualHelper(Byte pJsonFileParentLevel) : this(pJsonFileParentLevel, "MultilingualConfig.json")
        {

        }

        /// <summary>建立語系輔助物件並讀取配置檔案</summary>
        /// <param name="pJsonFileParentLevel">語系配置檔案的檔名的上層目錄，例如0配置檔案與執行檔相同目錄，1上層目錄...</param>
        /// <param name="pJsonFileName">語系配置檔案的檔名</param>
        public MultilingualHelper(Byte pJsonFileParentLevel, String pJsonFileName)
        {
            mJsonFileParentLevel = pJsonFileParentLevel;
            mJsonFileName = pJsonFileName;
            // The default config is in place before loading, so mConfig still holds cn if loading
            // returns early.
            mConfig = new MultilingualConfig();

            SuccessFailResult lvResult = loadJsonConfigFile();
            // If the file is missing, that fail result reaches this point, so constructing a
            // helper requires an existing configuration file.
            if (lvResult.mResult == EMSuccessFail.resultFail)
            {
                throw new Exception(lvResult.mInfo);
            }
        }

        /// <summary>
        /// 抓取配置檔的完整路徑
        /// </summary>
        private SuccessFailResult<String> createJsonConfigFilePath()
        {
            //取得配置檔的完整檔名
            if (mJsonFileParentLevel <= 0) mJsonFileParentLevel = 0;
            // A null or empty name falls back to the default file name.
            if (String.IsNullOrEmpty(mJsonFileName))
                mJsonFileName = "MultilingualConfig.json";

            DirectoryInfo lvParentDir = new DirectoryInfo(Directory.GetCurrentDirectory());
            // Climbs one parent per level and stops at the root, so extra levels are ignored. For
            // example, a current directory of C:\app\bin with level 1 gives C:\app.
            for (int i = mJsonFileParentLevel; i > 0; i--)
            {
                if (lvParentDir.Parent != null)
                {
                    lvParentDir = lvParentDir.Parent;
                }
            }

            // Path.GetFileName drops any directory part of mJsonFileName, so only the bare name is
            // joined to the chosen folder.
            String lvConfigFileFullName = Path.Combine(lvParentDir.FullName, Path.GetFileName(mJsonFileName));

            if (File.Exists(lvConfigFileFullName))
            {
                return SuccessFailResult<String>.createSuccess(lvConfigFileFullName);
            }
            else
            {
                //如果按照設定是找不到檔案的，再嘗試與執行檔相同目錄
                lvConfigFileFullName = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Path.GetFileName(mJsonFileName));
                if (File.Exists(lvConfigFileFullName))
                {
                    return SuccessFailResult<String>.createSuccess(lvConfigFileFullName);
                }
            }
            return SuccessFailResult<String>.createFail("File[" + mJsonFileName + "] not found");
        }

        /// <summary>讀取配置檔案</summary>
        private SuccessFailResult loadJsonConfigFile()
        {
            SuccessFailResult<String> lvCreateFileFullNameResult = createJsonConfigFilePath();
            if (lvCreateFileFullNameResult.mResult != EMSuccessFail.resultSuccess)
                return lvCreateFileFullNameResult.toSuccessFailResult();

            // Returns mDoNothing rather than failing if the file disappears after the path search.
            if (!File.Exists(lvCreateFileFullNameResult.mValue))
                return SuccessFailResult.mDoNothing;

            StreamReader reader = new StreamReader(lvCreateFileFullNameResult.mValue);
            String lvJsonString = reader.ReadToEnd();
            reader.Close();

            try
            {
                // Json.NET builds the object through its default constructor, so a file without
                // mLanguage still yields cn. mChanged always comes back false because it is not
                // serialized.
                mConfig = JsonConvert.DeserializeObject<MultilingualConfig>(lvJsonString);
                return SuccessFailResult.mSuccess;
            }
            catch (Exception e)
            {
                return SuccessFailResult.createFail("An error occurred reading the configuration file:" + e.Message);
            }
        }

        /// <summary>存檔</summary>
        public SuccessFailResult saveConfig()
        {
            // Saving only overwrites a file the search can find. If the file does not exist, the
            // not-found fail result is returned and nothing is created.
            SuccessFailResult<String> lvCreateFileFullNameResult = createJsonConfigFilePath();
            if (lvCreateFileFullNameResult.mResult != EMSuccessFail.resultSuccess)
                return lvCreateFileFullNameResult.toSuccessFailResult();

            StreamWriter writer = new StreamWriter(lvCreateFileFullNameResult.mValue);
            try
            {
                String lvJsonString = JsonConvert.SerializeObject(mConfig);
                writer.Write(lvJsonString);
                writer.Close();
                // mChanged is cleared only after the write succeeds.
                mConfig.mChanged = false;
                return SuccessFailResult.mSuccess;
            }
            catch (Exception e)
            {
                return SuccessFailResult.createFail("An error occurred save the configuration file:" + e.Message);
            }
        }

        /// <summary>使語系配置生效</summary>
        public SuccessFailResult applyCultureByConfig()
        {
            // A null config or a blank language leaves the thread culture untouched.
            if (mConfig == null || String.IsNullOrWhiteSpace(mConfig.mLanguage))
                return SuccessFailResult.mDoNothing;

            // Matched by prefix, so "en", "EN" or "en-US" all select English; a value that names
            // no language here leaves the thread culture unchanged.
            if (mConfig.mLanguage.StartsWith("en", StringComparison.OrdinalIgnoreCase))
            {
                Thread.CurrentThread.CurrentUICulture = new CultureInfo("en");
                // CultureInfo.CurrentUICulture now reads the UI culture just set, so formatting
                // and UI both become en.
                Thread.CurrentThread.CurrentCulture = CultureInfo.CurrentUICulture;
                return SuccessFailResult.mSuccess;
            }
            else if (mConfig.mLanguage.StartsWith("de", StringComparison.OrdinalIgnoreCase))
            {
                Thread.CurrentThread.CurrentUICulture = new CultureInfo("de");
                Thread.CurrentThread.CurrentCulture = CultureInfo.CurrentUICulture;
                return SuccessFailResult.mSuccess;
            }
            else if (mConfig.mLanguage.StartsWith("cn", StringComparison.OrdinalIgnoreCase))
            {
                // 中文 is what the neutral resources hold: a Chinese UI culture has no satellite and
                // shows them also where the system's own language has one (en-US).
                Thread.CurrentThread.CurrentUICulture = new CultureInfo("zh-CN");
                // Only the UI culture is changed here, so number and date formatting keep the
                // thread's existing culture.
                return SuccessFailResult.mSuccess;
            }

            return SuccessFailResult.mDoNothing;
        }

        public List<ValueObject<EMLanguage>> getLanguageList()
        {
            // Delegates to EnumHelper to build a value and description list for the EMLanguage
            // members.
            return EnumHelper.getValueDescriptionList<EMLanguage>();
        }
    }
}
