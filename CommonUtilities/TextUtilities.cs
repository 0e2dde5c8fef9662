using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;

namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    public static class TextUtilities
    {
        /// <summary>
        /// The answers of a question step, "label=value" pairs separated by '|' (for example "Yes=1|No=0"), as a map
        /// from label to value in their order.
        /// </summary>
        public static Dictionary<string, int> ParseQAResponseStream(string responseStream)
        {
            Dictionary<string, int> responses = new Dictionary<string, int>();
            foreach (string pair in (responseStream ?? "").Split(new[] { '|' }, StringSplitOptions.RemoveEmptyEntries))
            {
                int eq = pair.LastIndexOf('=');
                if (eq < 0)
                    throw new FormatException("Response without a value: " + pair);
                responses[pair.Substring(0, eq).Trim()] = int.Parse(pair.Substring(eq + 1).Trim());
            }
            return responses;
        }

        public static string ConvertListToCommaDelimitedString<T>(List<T> list)
        {
            return string.Join(",", list);
        }

        public static List<string> ConvertCommaDelimitedStringToList(string str)
        {
            return (str ?? "").Split(',').Select(s => s.Trim()).Where(s => s.Length > 0).ToList();
        }

        /// <summary>The text in the system's default encoding.</summary>
        public static Stream ConvertStringToStream(string str)
        {
            return new MemoryStream(Encoding.Default.GetBytes(str));
        }

        public static Stream ConvertUTF8StringToStream(string str)
        {
            return new MemoryStream(Encoding.UTF8.GetBytes(str));
        }

        public static string ConvertStreamToString(Stream stream)
        {
            using (StreamReader reader = new StreamReader(stream))
                return reader.ReadToEnd();
        }

        /// <summary>True for a full path (drive or UNC) with no character that paths cannot hold.</summary>
        public static bool IsFilePathFormatValid(string strPath)
        {
            return !string.IsNullOrEmpty(strPath) && strPath.IndexOfAny(Path.GetInvalidPathChars()) < 0 && Path.IsPathRooted(strPath);
        }

        /// <summary>True when a name holds a character that file names, SQL literals or XML attributes cannot hold.</summary>
        public static bool ContainsInvalidCharacters(string str)
        {
            return str.IndexOfAny(Path.GetInvalidFileNameChars().Concat(new[] { '\'', '"', '<', '>', '&', '\\', '/' }).ToArray()) >= 0;
        }

        /// <summary>Removes one pair of surrounding double quotes.</summary>
        public static string StripQuotes(string strQuotes)
        {
            if (strQuotes != null && strQuotes.Length >= 2 && strQuotes[0] == '"' && strQuotes[strQuotes.Length - 1] == '"')
                return strQuotes.Substring(1, strQuotes.Length - 2);
            return strQuotes;
        }

        /// <summary>The arguments as one text, separated by spaces.</summary>
        public static string VariantsToString(object[] pVariants)
        {
            return pVariants == null ? "" : string.Join(" ", pVariants.Select(v => Convert.ToString(v)));
        }

        /// <summary>A line of a step's argument description: "/{0}:" followed by the text, {0} taking the argument name.</summary>
        public static string FormatArgDescription(string s)
        {
            return "/{0}:" + s + Environment.NewLine;
        }
    }
}
