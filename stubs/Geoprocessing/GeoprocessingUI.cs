// Stand-in for the host's GeoprocessingUI library, built with 025 because it names 025's tool types: the ArcToolbox
// extension's interfaces and the helper that takes a tool by its toolbox and name; the tool's dialog is not shown here.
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
    using ESRI.ArcGIS.Geoprocessing;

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
