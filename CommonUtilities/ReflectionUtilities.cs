using System;
using System.IO;
using System.Reflection;

namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    /// <summary>Creates the program's plug-in classes (views, commands, task-assistant helpers) by name.</summary>
    public static class ReflectionUtilities
    {
        /// <summary>
        /// Creates the class from the assembly file; a relative path is read from the program's folder. Null when the
        /// file or the class cannot be loaded.
        /// </summary>
        public static object LoadAssemblyFromFile(string strAssemblyFilePath, string strFullTypeName)
        {
            try
            {
                return Assembly.LoadFrom(FullPath(strAssemblyFilePath)).CreateInstance(strFullTypeName);
            }
            catch (Exception)
            {
                return null;
            }
        }

        /// <summary>Creates the class from the assembly of that (full or simple) name; null when it cannot be loaded.</summary>
        public static object LoadAssemblyFromGAC(string strAssemblyName, string strFullTypeName)
        {
            try
            {
                return Assembly.Load(strAssemblyName).CreateInstance(strFullTypeName);
            }
            catch (Exception)
            {
                return null;
            }
        }

        public static bool IsAssemblyAvailable(string assemblyPath)
        {
            return File.Exists(FullPath(assemblyPath));
        }

        public static RuntimeAssembly GetRuntimeAssembly(string assemblyPath)
        {
            return new RuntimeAssembly(Assembly.LoadFrom(FullPath(assemblyPath)));
        }

        private static string FullPath(string path)
        {
            return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, path);
        }
    }
}

namespace ESRI.ArcGIS.JTX
{
    /// <summary>An assembly loaded at run time, whose types are found by name.</summary>
    public class RuntimeAssembly
    {
        public RuntimeAssembly(Assembly assembly)
        {
            Assembly = assembly;
        }

        public Assembly Assembly { get; }

        public Type GetType(string name)
        {
            return Assembly.GetType(name);
        }
    }
}
