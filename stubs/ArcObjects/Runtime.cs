// Stand-in for the host's runtime binder (namespace ESRI.ArcGIS): the runtimes installed on this machine, which here
// is the stand-in Desktop itself, installed where this assembly is (where it was loaded from, were it shadow-copied).
using System.Collections.Generic;

namespace ESRI.ArcGIS
{
    public enum ProductCode { Engine, Desktop, Server }

    public class RuntimeInfo
    {
        public ProductCode Product { get; set; }
        public string Path { get; set; }
        public string Version { get; set; }
    }

    public static class RuntimeManager
    {
        private static readonly List<RuntimeInfo> s_installed = new List<RuntimeInfo>
        {
            new RuntimeInfo { Product = ProductCode.Desktop, Path = System.IO.Path.GetDirectoryName(new System.Uri(typeof(RuntimeManager).Assembly.CodeBase).LocalPath) + System.IO.Path.DirectorySeparatorChar, Version = "10.8" }
        };

        public static IEnumerable<RuntimeInfo> InstalledRuntimes { get { return s_installed; } }
        public static RuntimeInfo ActiveRuntime { get; private set; }

        /// <summary>Binds to the installed runtime of the product; false when none is installed.</summary>
        public static bool Bind(ProductCode product)
        {
            ActiveRuntime = s_installed.Find(r => r.Product == product);
            return ActiveRuntime != null;
        }
    }
}
