// Stand-in for the host's DataSourcesFile library: the names that the host declarations and their callers use, and the shapefile workspace, which reads the attribute tables of a folder's shapefiles.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text;
using System.Xml.Linq;

namespace ESRI.ArcGIS.DataSourcesFile
{
    public interface IGPFieldInfo { }
    public interface IGPFieldInfoType { }
    public interface IGPLayer { }
    public interface IGPLayerType { }
    public interface IGPTableView
    {
        string NameString { get; set; }
        IGPFieldInfo FieldInfo { get; set; }
        string WhereClause { get; set; }
        int LayerID { get; set; }
        Geodatabase.IFIDSet FIDSet { get; set; }
        string MapName { get; set; }
        string DisplayName { get; set; }
        void AddToFIDSet(int oid);
    }
    public interface IGPTableViewType { }
    public enum esriArcInfoItemType {  }
    public enum esriCoverageFeatureClassType {  }
    public enum esriFeatureClassTopology {  }


    [System.Runtime.InteropServices.CoClass(typeof(ShapefileWorkspaceFactoryClass))] public interface ShapefileWorkspaceFactory : Geodatabase.IWorkspaceFactory { }
    /// <summary>A folder of shapefiles: the attribute table (.dbf, dBASE) of each, by its file name.</summary>
    public class ShapefileWorkspaceFactoryClass : ShapefileWorkspaceFactory
    {
        public Geodatabase.IWorkspace Open(esriSystem.IPropertySet ConnectionProperties, int hWnd) { return OpenFromFile((string)ConnectionProperties.GetProperty("DATABASE"), hWnd); }
        /// <summary>
        /// Each .dbf in the folder becomes a table of text values named by its file name; the .shp
        /// geometry is not read, unlike the host, which opens each shapefile as a feature class
        /// with its shapes.
        /// </summary>
        public Geodatabase.IWorkspace OpenFromFile(string fileName, int hWnd)
        {
            return new Geodatabase.GdbWorkspace(new XElement("Shapefiles", Directory.GetFiles(fileName, "*.dbf").Select(Table)));
        }
        private static XElement Table(string file)
        {
            byte[] b = File.ReadAllBytes(file);
            int records = BitConverter.ToInt32(b, 4), header = BitConverter.ToInt16(b, 8), size = BitConverter.ToInt16(b, 10);
            List<KeyValuePair<string, int>> fields = new List<KeyValuePair<string, int>>();
            for (int p = 32; b[p] != 0x0D; p += 32)
                fields.Add(new KeyValuePair<string, int>(Encoding.ASCII.GetString(b, p, 11).TrimEnd('\0'), b[p + 16]));
            XElement table = new XElement(Path.GetFileName(file));
            for (int r = 0, p = header + 1; r < records; r++, p = header + r * size + 1)
            {
                XElement row = new XElement("Row");
                foreach (KeyValuePair<string, int> f in fields) { row.Add(new XAttribute(f.Key, Encoding.ASCII.GetString(b, p, f.Value).Trim())); p += f.Value; }
                table.Add(row);
            }
            return table;
        }
    }
}
