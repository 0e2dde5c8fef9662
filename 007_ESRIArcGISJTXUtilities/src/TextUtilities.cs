/*
 * Exposes text and stream helpers under the ESRI.ArcGIS.JTX.Utilities namespace by forwarding each
 * call unchanged to ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities and returning its result. No
 * method adds checks or state of its own. Null or malformed input is handled exactly as the
 * CommonUtilities version handles it, and any exception it throws reaches the caller directly.
 */
using System;
using System.Collections.Generic;
using System.IO;

namespace ESRI.ArcGIS.JTX.Utilities
{
    public static class TextUtilities
    {
        /// <summary>
        /// Returns the dictionary built by the CommonUtilities parser as is; callers get exactly
        /// the entries it produces.
        /// </summary>
        public static Dictionary<String, int> ParseQAResponseStream(String responseStream)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.ParseQAResponseStream(responseStream);
        }

        public static string ConvertListToCommaDelimitedString<T>(List<T> list)
        {
            // The generic argument T is passed through explicitly, so the CommonUtilities method
            // is called for the same element type.
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.ConvertListToCommaDelimitedString<T>(list);
        }

        public static List<string> ConvertCommaDelimitedStringToList(string str)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.ConvertCommaDelimitedStringToList(str);
        }

        /// <summary>
        /// ConvertStringToStream and ConvertUTF8StringToStream forward to two different
        /// CommonUtilities methods, and the encoding each one uses is decided there.
        /// </summary>
        public static System.IO.Stream ConvertStringToStream(string str)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.ConvertStringToStream(str);
        }

        public static System.IO.Stream ConvertUTF8StringToStream(string str)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.ConvertUTF8StringToStream(str);
        }

        public static string ConvertStreamToString(System.IO.Stream stream)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.ConvertStreamToString(stream);
        }
        
        public static bool IsFilePathFormatValid(String strPath)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.IsFilePathFormatValid(strPath);
        }
        
        public static bool ContainsInvalidCharacters(String str)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.ContainsInvalidCharacters(str);
        }

        public static String StripQuotes(String strQuotes)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.StripQuotes(strQuotes);
        }

        public static String VariantsToString(object[] pVariants)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.VariantsToString(pVariants);
        }

        public static String FormatArgDescription(String s)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.TextUtilities.FormatArgDescription(s);
        }
    }
}
