/*
 * Looks up strings and images in the resources named after a type's full name inside that type's
 * assembly, creating a new ResourceManager on each call. The string variants differ in what they
 * return when a key is missing: the key itself, a caller's default, or null. The "WithBeginR"
 * forms only look up keys starting with r or R and return any other text unchanged. The RWR form
 * and replaceByRS report problems through a SuccessFailResult instead of throwing, and replaceByRS
 * substitutes {word} placeholders with resource text.
 */
using System;
using System.Drawing;
using System.Globalization;
using System.Resources;
using System.Threading;
using System.Text.RegularExpressions;

namespace Lorvinix.ShareModule
{
    public class ResourceHelper
    {
        public static string getStringFromResByType(Type pType, string pNameRes, System.Globalization.CultureInfo pResourceCulture = null)
        {
            // The base name is the type's full name, so the resources must be embedded under that
            // name; otherwise GetString throws MissingManifestResourceException.
            ResourceManager resurce = new ResourceManager(pType.FullName, pType.Assembly);

            // A null culture makes ResourceManager use the current UI culture.
            string result = resurce.GetString(pNameRes, pResourceCulture);
            if (result == null)
            {
                return pNameRes;
            }

            return result;
        }

        public static string getStringFromResByTypeWithBeginR(Type pType, string pNameRes, System.Globalization.CultureInfo pResourceCulture = null)
        {
            // Only keys beginning with r or R count as resource names: "rTitle" is looked up,
            // while "Title" comes back unchanged.
            if (pNameRes.StartsWith("r", StringComparison.CurrentCultureIgnoreCase) == false)
            {
                return pNameRes;
            }
            ResourceManager resurce = new ResourceManager(pType.FullName, pType.Assembly);

            // Unlike getStringFromResByType, a missing key returns null here.
            return resurce.GetString(pNameRes, pResourceCulture);
        }

        public static SuccessFailResult<string> getStringFromResByTypeWithBeginRWR(Type pType, string pNameRes, System.Globalization.CultureInfo pResourceCulture = null)
        {
            try
            {
                if (pNameRes.StartsWith("r", StringComparison.CurrentCultureIgnoreCase) == false)
                {
                    // Text that is not a resource key gives a do-nothing result carrying the text
                    // itself as value.
                    return SuccessFailResult<string>.createDoNothing(pNameRes, pNameRes + " value is missing");
                }
                ResourceManager resurce = new ResourceManager(pType.FullName, pType.Assembly);

                string result = resurce.GetString(pNameRes, pResourceCulture);
                if (result == null)
                {
                    // A key that starts with r but is missing in the resources gives a fail
                    // result.
                    return SuccessFailResult<string>.createFail(pNameRes + " value is missing");
                }

                return SuccessFailResult<string>.createSuccess(result);
            }
            catch (Exception ex)
            {
                // Any exception, such as a missing resource file or a null key, is returned as a
                // failure result.
                return SuccessFailResult<string>.createExceptionFail(ex);
            }
        }

        /// <summary>
        /// Same lookup, but with the current UI culture passed explicitly and the caller's default
        /// used for a missing key.
        /// </summary>
        public static string getStringFromResByType(Type pType, string pNameRes, string pDefaultValue)
        {
            ResourceManager resurce = new ResourceManager(pType.FullName, pType.Assembly);

            string result = resurce.GetString(pNameRes, Thread.CurrentThread.CurrentUICulture);
            if (result == null)
            {
                return pDefaultValue;
            }

            return result;
        }

        public static string getStringFromResByTypeWithBeginR(Type pType, string pNameRes, string pDefaultValue)
        {
            if (pNameRes.StartsWith("r", StringComparison.CurrentCultureIgnoreCase) == false)
            {
                return pNameRes;
            }
            ResourceManager resurce = new ResourceManager(pType.FullName, pType.Assembly);

            // Returns null for a missing key.
            return resurce.GetString(pNameRes, Thread.CurrentThread.CurrentUICulture);
        }

        /// <summary>
        /// Get image from res
        /// sample ResourceHelper.GetImageFromResByType(typeof(SmbxToolGUI.Properties.Resources), "new_image");
        /// </summary>
        public static Bitmap getImageFromResByType(Type pType, string pNameRes, System.Globalization.CultureInfo pResourceCulture = null)
        {
            ResourceManager resurce = new ResourceManager(pType.FullName, pType.Assembly);

            // A missing key returns null; an entry that is not a Bitmap throws
            // InvalidCastException.
            return (Bitmap)resurce.GetObject(pNameRes, pResourceCulture);
        }

        public static SuccessFailResult<string> replaceByRS(Type pType, string pSource, System.Globalization.CultureInfo pResourceCulture = null)
        {
            try
            {
                // Matches a word of letters, digits or underscores in braces, for example
                // "{Save}".
                MatchCollection listMatch = Regex.Matches(pSource, @"\{\w+?\}", RegexOptions.IgnoreCase);
                if (listMatch.Count > 0)
                {
                    ResourceManager resurceManager = new ResourceManager(pType.FullName, pType.Assembly);
                    // Lets "{save}" resolve the key "Save".
                    resurceManager.IgnoreCase = true;

                    foreach (Match oneMatch in listMatch)
                    {
                        if (!oneMatch.Success) continue;

                        // Strips the braces: "{Save}" becomes the key "Save".
                        string wordReplace = oneMatch.Value.Substring(1, oneMatch.Value.Length - 2);
                        string replace = resurceManager.GetString(wordReplace, pResourceCulture);
                        if (replace != null)
                        {
                            // Replace swaps every occurrence at once, so a placeholder repeated
                            // later in the matches finds nothing left to replace. A key with no
                            // resource entry stays in the text as "{Key}". For example, "Press
                            // {Save} or {Quit}" with only Save defined as "Store" gives "Press
                            // Store or {Quit}".
                            pSource = pSource.Replace(oneMatch.Value, replace);
                        }
                    }

                    return SuccessFailResult<string>.createSuccess(pSource);
                }

                return SuccessFailResult<string>.createSuccess(pSource);
            }
            catch (Exception ex)
            {
                // The lambda passed to nextDo puts pSource into mValue, including any replacements
                // made before the exception.
                return SuccessFailResult<string>.createExceptionFail(ex).nextDo(p => p.mValue = pSource);
            }
        }
    }
}
