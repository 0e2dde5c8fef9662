using System;
using System.Collections.Generic;
using System.Linq;
using System.Text;

namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    /// <summary>
    /// Arguments of steps and programs: "/name:value", "/name" for a flag and "/name:param=value" for a named value.
    /// Names compare without case; a value that holds spaces is written in double quotes.
    /// </summary>
    public static class StepUtilities
    {
        /// <summary>Splits "/name:value" (or "/name") into its name and value; false when it does not start with '/'.</summary>
        public static bool ParseArgument(string strArgument, out string strArgName, out string strArgValue)
        {
            strArgName = strArgValue = "";
            if (string.IsNullOrEmpty(strArgument) || strArgument[0] != '/')
                return false;
            int colon = strArgument.IndexOf(':');
            strArgName = colon < 0 ? strArgument.Substring(1) : strArgument.Substring(1, colon - 1);
            strArgValue = colon < 0 ? "" : strArgument.Substring(colon + 1);
            return strArgName.Length > 0;
        }

        /// <summary>The first argument of that name; false when there is none.</summary>
        public static bool GetArgument(ref object[] args, string strArgName, bool bStripQuotes, out string strArgValue)
        {
            string[] values;
            bool found = GetArguments(ref args, strArgName, bStripQuotes, out values);
            strArgValue = found ? values[0] : "";
            return found;
        }

        /// <summary>Every argument of that name, in order; false and null when there is none.</summary>
        public static bool GetArguments(ref object[] args, string strArgName, bool bStripQuotes, out string[] strArgValues)
        {
            List<string> values = new List<string>();
            foreach (object arg in args ?? new object[0])
            {
                string name, value;
                if (ParseArgument(arg as string, out name, out value) && name.Equals(strArgName, StringComparison.OrdinalIgnoreCase))
                    values.Add(bStripQuotes ? TextUtilities.StripQuotes(value) : value);
            }
            strArgValues = values.Count > 0 ? values.ToArray() : null;
            return strArgValues != null;
        }

        /// <summary>Every "/name:param=value" argument of that name, its params and values side by side.</summary>
        public static bool GetDoubleArguments(ref object[] ArgList, string strArgName, bool bStripQuotes, out string[] strArgValueNames, out string[] strArgValueValues)
        {
            string[] values;
            bool found = GetArguments(ref ArgList, strArgName, bStripQuotes, out values);
            values = values ?? new string[0];
            strArgValueNames = values.Select(v => v.Split(new[] { '=' }, 2)[0]).ToArray();
            strArgValueValues = values.Select(v => v.Contains("=") ? v.Split(new[] { '=' }, 2)[1] : "").ToArray();
            return found;
        }

        /// <summary>True when every argument is well formed and its name is one of validArgs.</summary>
        public static bool AreArgumentNamesValid(ref object[] argv, string[] validArgs)
        {
            foreach (object arg in argv ?? new object[0])
            {
                string name, value;
                if (!ParseArgument(arg as string, out name, out value) ||
                    !validArgs.Any(v => v.Equals(name, StringComparison.OrdinalIgnoreCase)))
                    return false;
            }
            return true;
        }

        /// <summary>Splits an argument text at the spaces outside double quotes, keeping the quotes.</summary>
        public static string[] SplitArguments(string strArgs)
        {
            List<string> args = new List<string>();
            StringBuilder current = new StringBuilder();
            bool inQuotes = false;
            foreach (char c in strArgs ?? "")
            {
                if (c == '"')
                    inQuotes = !inQuotes;
                if (c == ' ' && !inQuotes)
                {
                    if (current.Length > 0)
                        args.Add(current.ToString());
                    current.Clear();
                }
                else
                    current.Append(c);
            }
            if (current.Length > 0)
                args.Add(current.ToString());
            return args.ToArray();
        }

        public static object CreateFlagArgument(string strName)
        {
            return "/" + strName;
        }

        public static object CreateSingleArgument(string strName, string strValue)
        {
            return "/" + strName + ":" + Quote(strValue);
        }

        public static object CreateDoubleArgument(string strName, string strParamName, string strParamValue)
        {
            return "/" + strName + ":" + Quote(strParamName + "=" + strParamValue);
        }

        private static string Quote(string strValue)
        {
            return strValue.Contains(" ") ? "\"" + strValue + "\"" : strValue;
        }
    }
}
