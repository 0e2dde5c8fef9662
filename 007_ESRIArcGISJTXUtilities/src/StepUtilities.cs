/*
 * Forwards step argument handling to ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities. This covers
 * reading named values from an argument array, parsing and splitting argument text, validating
 * names, and building flag, single and double argument objects. No method adds logic or state of
 * its own, so all results and exceptions are the common library's.
 */
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Default StepUtilities
    /// </summary>
    public static class StepUtilities
    {
        /// <summary>
        /// The args array is passed by ref straight through, so if the common method replaces the
        /// array the caller sees the new one; the bool result and strArgValue come back unchanged.
        /// </summary>
        public static bool GetArgument(ref object[] args, string strArgName, bool bStripQuotes, out string strArgValue)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.GetArgument(ref args, strArgName, bStripQuotes, out strArgValue);
        }

        public static bool GetArguments(ref object[] args, string strArgName, bool bStripQuotes, out string[] strArgValues)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.GetArguments(ref args, strArgName, bStripQuotes, out strArgValues);
        }

        /// <summary>
        /// Returns two parallel out arrays, one of names and one of values, exactly as the common
        /// library fills them.
        /// </summary>
        public static bool GetDoubleArguments(ref object[] ArgList, string strArgName, bool bStripQuotes, out string[] strArgValueNames, out string[] strArgValueValues)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.GetDoubleArguments(ref ArgList, strArgName, bStripQuotes, out strArgValueNames, out strArgValueValues);
        }

        public static bool ParseArgument(string strArgument, out string strArgName, out string strArgValue)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.ParseArgument(strArgument, out strArgName, out strArgValue);
        }

        /// <summary>
        /// Checks argv against the validArgs list, again passing the array by ref.
        /// </summary>
        public static bool AreArgumentNamesValid(ref object[] argv, string[] validArgs)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.AreArgumentNamesValid(ref argv, validArgs);
        }

        public static string[] SplitArguments(string strArgs)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.SplitArguments(strArgs);
        }

        /// <summary>
        /// The three creators differ in how many strings they take: a name only, a name and a
        /// value, or a name plus a parameter name and value.
        /// </summary>
        public static object CreateFlagArgument(string strName)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.CreateFlagArgument(strName);
        }

        public static object CreateSingleArgument(string strName, string strValue)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.CreateSingleArgument(strName, strValue);
        }

        public static object CreateDoubleArgument(string strName, string strParamName, string strParamValue)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.StepUtilities.CreateDoubleArgument(strName, strParamName, strParamValue);
        }
    }
}
