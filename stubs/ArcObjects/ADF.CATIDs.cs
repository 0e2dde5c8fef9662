// Stand-in for the host's component categories: registering a class records the category under the class's key, by
// the CATID that the component category manager and the category factory are asked for (by name where no caller asks).
using Microsoft.Win32;

namespace ESRI.ArcGIS.ADF.CATIDs
{
    /// <summary>
    /// Registering writes an empty default value under the class key's Implemented Categories
    /// subkey named by the category. Unregistering strips the key's first segment and deletes that
    /// subkey under HKEY_CLASSES_ROOT, so regKey must start with that root's name, and a missing
    /// key is skipped. Some categories here use a plain name as the subkey where Windows expects a
    /// braced CATID.
    /// </summary>
    internal static class ComponentCategory
    {
        internal static void Register(string regKey, string category)
        {
            Registry.SetValue(regKey + @"\Implemented Categories\" + category, "", "");
        }
        internal static void Unregister(string regKey, string category)
        {
            using (RegistryKey key = Registry.ClassesRoot.OpenSubKey(regKey.Substring(regKey.IndexOf('\\') + 1) + @"\Implemented Categories", true))
                key?.DeleteSubKey(category, false);
        }
    }
    public static class MxDockableWindows
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "{117623B5-F9D1-11D3-A67F-0008C7DF97B9}"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "{117623B5-F9D1-11D3-A67F-0008C7DF97B9}"); }
    }
    public static class MxCommands
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "{B56A7C42-83D4-11D2-A2E9-080009B6F22B}"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "{B56A7C42-83D4-11D2-A2E9-080009B6F22B}"); }
    }
    public static class MxCommandBars
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "{B56A7C4A-83D4-11D2-A2E9-080009B6F22B}"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "{B56A7C4A-83D4-11D2-A2E9-080009B6F22B}"); }
    }
    public static class MxExtension
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "{B56A7C45-83D4-11D2-A2E9-080009B6F22B}"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "{B56A7C45-83D4-11D2-A2E9-080009B6F22B}"); }
    }
    public static class GxPreviews
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI Gx Previews"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI Gx Previews"); }
    }
    public static class LayerPropertyPages
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI Layer Property Pages"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI Layer Property Pages"); }
    }
    public static class SxLayerPropertyPages
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI Sx Layer Property Pages"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI Sx Layer Property Pages"); }
    }
    public static class GMxLayerPropertyPages
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI GMx Layer Property Pages"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI GMx Layer Property Pages"); }
    }
}
