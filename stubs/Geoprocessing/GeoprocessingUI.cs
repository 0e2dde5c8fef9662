// Stand-in for the host's GeoprocessingUI library, built with 025 because it names 025's tool types: the ArcToolbox
// extension's interfaces and the helper that opens a tool; no tool can run here.
namespace ESRI.ArcGIS.GeoprocessingUI
{
    using ESRI.ArcGIS.Geoprocessing;

    public interface IArcToolboxExtension { IArcToolbox ArcToolbox { get; } }
    public interface IArcToolbox { IGPTool GetToolbyNameString(string Name); }
    public interface IGPToolCommandHelper { void SetTool(IGPTool Tool); void Invoke(object pEnvironment); }
    [System.Runtime.InteropServices.CoClass(typeof(GPToolCommandHelperClass))] public interface GPToolCommandHelper : IGPToolCommandHelper { }

    public class GPToolCommandHelperClass : GPToolCommandHelper
    {
        private IGPTool m_tool;
        public void SetTool(IGPTool Tool) { m_tool = Tool; }
        public void Invoke(object pEnvironment)
        {
            throw new System.Runtime.InteropServices.COMException("No geoprocessing engine is available to run " + m_tool.Name + ".");
        }
    }
}
