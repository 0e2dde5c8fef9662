// Stand-in for the host's component categories: registering a class records the category under the class's key.
using Microsoft.Win32;

namespace ESRI.ArcGIS.ADF.CATIDs
{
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
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI Mx Dockable Windows"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI Mx Dockable Windows"); }
    }
    public static class MxCommands
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI Mx Commands"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI Mx Commands"); }
    }
    public static class MxCommandBars
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI Mx CommandBars"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI Mx CommandBars"); }
    }
    public static class MxExtension
    {
        public static void Register(string regKey) { ComponentCategory.Register(regKey, "ESRI Mx Extensions"); }
        public static void Unregister(string regKey) { ComponentCategory.Unregister(regKey, "ESRI Mx Extensions"); }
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
