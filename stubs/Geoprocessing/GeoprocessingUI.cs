// Stand-in for the host's GeoprocessingUI library, built with 025 because it names 025's tool types: the ArcToolbox
// extension, which finds a tool by name in the system toolboxes, and the helper that takes a tool by its toolbox and
// name; the tool's dialog is not shown here.
namespace ESRI.ArcGIS.GeoprocessingUI
{
    using ESRI.ArcGIS.Geoprocessing;

    public interface IArcToolboxExtension { IArcToolbox ArcToolbox { get; } }
    public interface IArcToolbox { IGPTool GetToolbyNameString(string Name); }
    public interface IGPToolCommandHelper { void SetTool(IGPTool Tool); void Invoke(object pEnvironment); }
}

namespace ESRI.ArcGIS.Geoprocessing
{
    public interface IGPToolCommandHelper2 : GeoprocessingUI.IGPToolCommandHelper { void SetToolByName(string toolboxPath, string toolName); IGPTool Tool { get; } }
}

namespace ESRI.ArcGIS.GeoprocessingUI
{
    using System;
    using System.IO;
    using System.Linq;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geoprocessing;

    /// <summary>
    /// ArcMap's ArcToolbox extension: its toolbox finds a tool by its name, or by its name and its toolbox's alias
    /// ("name_alias"), in the system toolboxes (the `.tbx` files of the Desktop runtime's ArcToolbox\Toolboxes).
    /// </summary>
    [ProgId("esriGeoprocessingUI.ArcToolboxExtension")]
    public class ArcToolboxExtensionClass : esriSystem.IExtension, IArcToolboxExtension, IArcToolbox
    {
        public string Name => "ArcToolbox";
        public void Startup(ref object initializationData) { }
        public void Shutdown() { }
        public IArcToolbox ArcToolbox => this;

        /// <summary>Throws when no system toolbox holds a tool of that name.</summary>
        public IGPTool GetToolbyNameString(string Name)
        {
            string install = RuntimeManager.InstalledRuntimes.First(r => r.Product == ProductCode.Desktop).Path;
            IEnumGPToolbox toolboxes = new ToolboxWorkspaceObject(Path.Combine(install, "ArcToolbox", "Toolboxes")).Toolboxes;
            for (GPToolboxObject toolbox = (GPToolboxObject)toolboxes.Next(); toolbox != null; toolbox = (GPToolboxObject)toolboxes.Next())
            {
                string alias = "_" + toolbox.Alias;
                IGPTool tool = toolbox.FindTool(Name) ?? (alias.Length > 1 && Name.EndsWith(alias, StringComparison.OrdinalIgnoreCase) ? toolbox.FindTool(Name.Remove(Name.Length - alias.Length)) : null);
                if (tool != null) return tool;
            }
            throw new COMException("No system toolbox holds the tool " + Name + ".");
        }
    }

    [System.Runtime.InteropServices.CoClass(typeof(GPToolCommandHelperClass))] public interface GPToolCommandHelper : IGPToolCommandHelper { }

    public class GPToolCommandHelperClass : GPToolCommandHelper, IGPToolCommandHelper2
    {
        private IGPTool m_tool;
        public void SetTool(IGPTool Tool) { m_tool = Tool; }
        public IGPTool Tool => m_tool;
        /// <summary>Opens the toolbox file and takes its tool of that name; throws when there is none.</summary>
        public void SetToolByName(string toolboxPath, string toolName) { m_tool = new GPToolboxObject(toolboxPath).OpenTool(toolName); }
        /// <summary>The tool's dialog belongs to the host, which is not here: nothing is shown.</summary>
        public void Invoke(object pEnvironment) { }
    }
}
