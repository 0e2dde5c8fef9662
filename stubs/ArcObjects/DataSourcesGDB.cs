// Stand-in for the host's DataSourcesGDB library: the workspace factories open the stand-in's XML geodatabase files.
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.DataSourcesGDB
{
    public class FileGDBWorkspaceFactoryClass : IWorkspaceFactory
    {
        public IWorkspace OpenFromFile(string fileName, int hWnd) { return GdbWorkspace.Open(fileName); }
        public IWorkspace Open(ESRI.ArcGIS.esriSystem.IPropertySet ConnectionProperties, int hWnd) { return OpenFromFile((string)ConnectionProperties.GetProperty("DATABASE"), hWnd); }
    }
    public class SdeWorkspaceFactoryClass : FileGDBWorkspaceFactoryClass { }
    public class AccessWorkspaceFactoryClass : FileGDBWorkspaceFactoryClass { }
}
