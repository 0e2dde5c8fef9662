/*
 * Exposes reflection helpers that create an object for a full type name from an assembly file or
 * by assembly name, check an assembly path, and return a RuntimeAssembly. Each forwards to
 * ESRI.ArcGIS.JTX.CommonUtilities.ReflectionUtilities.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Default ReflectionHelper
    /// </summary>
    public static class ReflectionUtilities
    {
        /// <summary>
        /// Returns an untyped object; SystemUtilities.GetDotNetToolbarItem casts it to ICommand and
        /// treats null as not found.
        /// </summary>
        public static object LoadAssemblyFromFile(string strAssemblyFilePath, string strFullTypeName)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.ReflectionUtilities.LoadAssemblyFromFile(strAssemblyFilePath, strFullTypeName);
        }
        public static object LoadAssemblyFromGAC(string strAssemblyName, string strFullTypeName)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.ReflectionUtilities.LoadAssemblyFromGAC(strAssemblyName, strFullTypeName);
        }
        public static bool IsAssemblyAvailable(string assemblyPath)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.ReflectionUtilities.IsAssemblyAvailable(assemblyPath);
        }
        public static RuntimeAssembly GetRuntimeAssembly(String assemblyPath)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.ReflectionUtilities.GetRuntimeAssembly(assemblyPath);
        }
    }
}
