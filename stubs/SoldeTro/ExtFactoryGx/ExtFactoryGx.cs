// Stand-in for the diagram control's extension factory library: 036 names the core types without their I prefix; they are 006's types.
global using TSObject = ESRI.ArcGIS.JTX.SoldeTro.ITSObject;
global using TSDGraph = ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph;
global using TSDList = ESRI.ArcGIS.JTX.SoldeTro.ITSDList;
global using TSGraph = ESRI.ArcGIS.JTX.SoldeTro.ITSGraph;
global using TSCommand = ESRI.ArcGIS.JTX.SoldeTro.ITSECommand;
global using TSNodeView = ESRI.ArcGIS.JTX.SoldeTro.ITSENodeView;
global using TSEdgeView = ESRI.ArcGIS.JTX.SoldeTro.ITSEEdgeView;
global using TSConstraintType = ESRI.ArcGIS.JTX.SoldeTro.ITSConstraintType;
global using TSLayoutStyle = ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle;
global using TSPortStyle = ESRI.ArcGIS.JTX.SoldeTro.ITSPortStyle;

namespace ESRI.ArcGIS.JTX.SoldeTro.ExtFactoryGx
{
    public interface TSEdgeTailor { }
}
