// Stand-in for the host's catalog items of a toolbox and of a geoprocessing tool, and for the catalog dialog's tools
// filter, built with 025 because they name 025's tool types.
namespace ESRI.ArcGIS.Catalog
{
    public interface IGxGPTool { Geoprocessing.IGPTool Tool { get; } }
}

namespace ESRI.ArcGIS.CatalogUI
{
    using System.Linq;
    using ESRI.ArcGIS.Catalog;
    using ESRI.ArcGIS.Geoprocessing;

    /// <summary>The tools filter: the dialog offers toolbox files and, in the toolbox picked, its tools.</summary>
    public class GxFilterToolsClass : GxFilter
    {
        public override string FileTypes => "Toolboxes (*.tbx)|*.tbx";
        public override IGxObject Open(string path) { return new GxToolbox(path); }
    }

    /// <summary>A toolbox file, whose items are its tools.</summary>
    internal class GxToolbox : GxFile, IGxObjectContainer
    {
        public GxToolbox(string path) : base(path) { }
        public IEnumGxObject Children => new GxFiles(new GPToolboxObject((string)FullName).All.Select(t => (IGxObject)new GxGPTool(t)).ToList());
    }

    /// <summary>A tool of a toolbox, named by its toolbox's path and its name.</summary>
    internal class GxGPTool : GxFile, IGxGPTool
    {
        public GxGPTool(GPToolObject tool) : base(tool.NameString) { Tool = tool; }
        public IGPTool Tool { get; }
    }
}
