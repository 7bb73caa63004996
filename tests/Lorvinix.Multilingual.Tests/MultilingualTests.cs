using System;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Threading;
using Lorvinix.Contracts.Share;
using Lorvinix.Multilingual;
using Xunit;

namespace Lorvinix.Multilingual.Tests
{
    // The language configuration: the language name, the search for MultilingualConfig.json and
    // the culture it applies. The tests change the current folder, so they stay in one class.
    public class MultilingualTests : IDisposable
    {
        private readonly string mOldDir = Directory.GetCurrentDirectory();
        private readonly CultureInfo mOldUI = Thread.CurrentThread.CurrentUICulture;
        private readonly CultureInfo mOldCulture = Thread.CurrentThread.CurrentCulture;
        private readonly string mRoot = Path.Combine(Path.GetTempPath(), "mlt-" + Guid.NewGuid().ToString("N"));
        private readonly string mBesideProgram = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "MultilingualConfig.json");

        public void Dispose()
        {
            Directory.SetCurrentDirectory(mOldDir);
            Thread.CurrentThread.CurrentUICulture = mOldUI;
            Thread.CurrentThread.CurrentCulture = mOldCulture;
            if (Directory.Exists(mRoot)) Directory.Delete(mRoot, true);
            File.Delete(mBesideProgram);
        }

        // A folder two below the root, as the current folder, with the config file in pFileDir.
        private void layout(string pFileDir, string pLanguage)
        {
            Directory.CreateDirectory(Path.Combine(mRoot, "a", "b"));
            File.WriteAllText(Path.Combine(mRoot, pFileDir, "MultilingualConfig.json"), "{\"mLanguage\":\"" + pLanguage + "\"}");
            Directory.SetCurrentDirectory(Path.Combine(mRoot, "a", "b"));
        }

        [Fact]
        public void LanguageNameParsesOrFallsBackToCn()
        {
            var lConfig = new MultilingualConfig { mLanguage = "EN" };
            Assert.Equal(EMLanguage.en, lConfig.mLanguageEM);
            lConfig.mLanguage = "fr";
            Assert.Equal(EMLanguage.cn, lConfig.mLanguageEM);

            lConfig.mLanguageEM = 0;
            Assert.Equal("fr", lConfig.mLanguage);
            Assert.False(lConfig.mChanged);
            lConfig.mLanguageEM = EMLanguage.cn;
            Assert.True(lConfig.mChanged);
        }

        [Fact]
        public void ConfigFileIsFoundUpTheParentFolders()
        {
            layout("", "en-US");
            Assert.Equal("en-US", new MultilingualHelper(2).mLanguage);
            // A level that stops below the file, and no file beside the program, is an error.
            Assert.Throws<Exception>(() => new MultilingualHelper(1));
            // A file beside the program is taken whatever the level.
            File.WriteAllText(mBesideProgram, "{\"mLanguage\":\"cn\"}");
            Assert.Equal("cn", new MultilingualHelper(1).mLanguage);
        }

        [Fact]
        public void ApplyCultureByConfigMatchesTheLanguagePrefix()
        {
            layout(Path.Combine("a", "b"), "EN-us");
            var lHelper = new MultilingualHelper();
            Assert.Equal(EMSuccessFail.resultSuccess, lHelper.applyCultureByConfig().mResult);
            Assert.Equal("en", Thread.CurrentThread.CurrentUICulture.Name);
            Assert.Equal("en", Thread.CurrentThread.CurrentCulture.Name);

            lHelper.mLanguage = "fr";
            Assert.Equal(EMSuccessFail.resultDoNothing, lHelper.applyCultureByConfig().mResult);

            // The language list carries the texts of the enum's resources.
            Assert.Equal(new[] { "中文", "English" }, lHelper.getLanguageList().Select(p => p.mText).ToArray());
        }
    }
}
