// Stand-in for the host's GeoprocessingUI library, built with 025 because it names 025's tool types: the ArcToolbox
// extension's interfaces and the helper that opens a tool; no tool can run here.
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
        /// <summary>No toolbox can be opened here, so no tool is found.</summary>
        public void SetToolByName(string toolboxPath, string toolName)
        {
            throw new System.Runtime.InteropServices.COMException("The tool " + toolName + " was not found in " + toolboxPath + ".");
        }
        public void Invoke(object pEnvironment)
        {
            throw new System.Runtime.InteropServices.COMException("No geoprocessing engine is available to run " + m_tool.Name + ".");
        }
    }
}
