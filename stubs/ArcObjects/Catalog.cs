// Stand-in for the host's Catalog library: the names that the program's code uses.
using System.Xml.Linq;

namespace ESRI.ArcGIS.Catalog
{
    public interface IGxObject { esriSystem.IName InternalObjectName { get; } object FullName { get; } string Name { get; } object ClassID { get; } void Refresh(); }
    public interface IGxObjectContainer { Catalog.IEnumGxObject Children { get; } }
    public interface IGxObjectFilter { bool CanDisplayObject(IGxObject obj); bool CanSaveObject(IGxObject Location, string newObjectName, ref bool objectAlreadyExists); }
    public interface IGxDataset { Geodatabase.IDataset Dataset { get; } }
    public class GxFilterTablesClass : CatalogUI.GxFilter { }
    public enum esriDoubleClickResult { esriDCRDefault, esriDCRChooses, esriDCRShowChildren }
    public interface IEnumGxObject { void Reset(); Catalog.IGxObject Next(); }
    public interface IGxLayer { Carto.ILayer Layer { get; set; } }
    public interface IGxAGSConnection { GISClient.IAGSServerConnectionName AGSServerConnectionName { get; } }
    public interface IGxGISServersFolder { }
    public interface IGxCatalog { }
    public interface IGxObjectWizard { void Invoke(int hParent); }


    public interface IGxFile { string Path { get; set; } void New(); void Save(); }
    public interface IGxCatalogDefaultDatabase { Geodatabase.IWorkspaceName DefaultDatabaseName { get; } }
    /// <summary>
    /// A layer file: the layer's name, visibility and selectability, its sub-layers, and where a feature
    /// layer's data lies (a data file of the stand-in's geodatabase and a table), written as XML.
    /// </summary>
    public class GxLayerClass : IGxLayer, IGxFile
    {
        private Carto.ILayer m_layer;
        public string Path { get; set; }
        public void New() { m_layer = null; System.IO.File.WriteAllText(Path, ""); }
        public void Save() { Write(m_layer).Save(Path); }
        /// <summary>Read from the file on first use; Save writes it.</summary>
        public Carto.ILayer Layer
        {
            get
            {
                if (m_layer == null && System.IO.File.Exists(Path) && new System.IO.FileInfo(Path).Length > 0) m_layer = Read(XElement.Load(Path));
                return m_layer;
            }
            set { m_layer = value; }
        }
        private static XElement Write(Carto.ILayer layer)
        {
            XElement e = new XElement("Layer", new XAttribute("name", layer.Name ?? ""), new XAttribute("visible", layer.Visible));
            if (layer is Carto.ICompositeLayer group)
            {
                e.Add(new XAttribute("group", true));
                for (int i = 0; i < group.Count; i++) e.Add(Write(group.Layer(i)));
            }
            if (layer is Carto.IFeatureLayer f)
            {
                e.Add(new XAttribute("selectable", f.Selectable));
                if (f.FeatureClass is Geodatabase.GdbTable t && t.Workspace.FileName != null)
                    e.Add(new XAttribute("data", System.IO.Path.GetFullPath(t.Workspace.FileName)), new XAttribute("table", t.Name));
            }
            return e;
        }
        private static Carto.ILayer Read(XElement e)
        {
            if ((bool?)e.Attribute("group") == true)
            {
                Carto.GroupLayerClass group = new Carto.GroupLayerClass { Name = (string)e.Attribute("name"), Visible = (bool)e.Attribute("visible") };
                foreach (XElement child in e.Elements()) group.Add(Read(child));
                return group;
            }
            // Every element not marked as a group reads back as a feature layer, whatever type of
            // layer was written, unlike the host.
            Carto.FeatureLayerClass layer = new Carto.FeatureLayerClass { Name = (string)e.Attribute("name"), Visible = (bool)e.Attribute("visible"), Selectable = (bool?)e.Attribute("selectable") ?? true };
            if (e.Attribute("data") != null)
                layer.FeatureClass = Geodatabase.GdbWorkspace.Open((string)e.Attribute("data")).OpenFeatureClass((string)e.Attribute("table"));
            return layer;
        }
    }
}
