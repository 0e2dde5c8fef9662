// Stand-in for the host's DataSourcesOleDB library: the text-file workspace reads the .csv and .txt files of a
// folder as tables (the first line names the columns; values are comma-separated); OLE DB providers cannot be
// had here, so an OLE DB workspace opens only where its connection string asks for the text driver
// (Extended Properties=text) and then reads its Data Source folder as the text-file workspace does.
using System;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices;
using System.Xml.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.DataSourcesOleDB
{
    [CoClass(typeof(TextFileWorkspaceFactoryClass))] public interface TextFileWorkspaceFactory : IWorkspaceFactory { }
    [CoClass(typeof(OLEDBWorkspaceFactoryClass))] public interface OLEDBWorkspaceFactory : IWorkspaceFactory { }

    public class TextFileWorkspaceFactoryClass : TextFileWorkspaceFactory
    {
        public IWorkspace Open(IPropertySet ConnectionProperties, int hWnd) { return OpenFromFile((string)ConnectionProperties.GetProperty("DATABASE"), hWnd); }
        public IWorkspace OpenFromFile(string fileName, int hWnd)
        {
            return new GdbWorkspace(new XElement("TextFiles", Directory.GetFiles(fileName)
                .Where(f => f.EndsWith(".csv", StringComparison.OrdinalIgnoreCase) || f.EndsWith(".txt", StringComparison.OrdinalIgnoreCase)).Select(Table)));
        }
        private static XElement Table(string file)
        {
            string[] lines = File.ReadAllLines(file).Where(l => l.Trim().Length > 0).ToArray();
            string[] columns = lines[0].Split(',').Select(c => c.Trim()).ToArray();
            return new XElement(Path.GetFileName(file), lines.Skip(1).Select(l => new XElement("Row", columns.Zip(l.Split(','), (c, v) => new XAttribute(c, v.Trim())))));
        }
    }

    public class OLEDBWorkspaceFactoryClass : OLEDBWorkspaceFactory
    {
        public IWorkspace Open(IPropertySet ConnectionProperties, int hWnd)
        {
            var connection = new System.Data.Common.DbConnectionStringBuilder { ConnectionString = (string)ConnectionProperties.GetProperty("CONNECTSTRING") };
            if (connection.TryGetValue("Extended Properties", out object driver) && driver.ToString().StartsWith("text", StringComparison.OrdinalIgnoreCase))
                return new TextFileWorkspaceFactoryClass().OpenFromFile((string)connection["Data Source"], hWnd);
            throw new COMException("No OLE DB provider is available here.", unchecked((int)0x80004005));
        }
        public IWorkspace OpenFromFile(string fileName, int hWnd) { throw new COMException("No OLE DB provider is available here.", unchecked((int)0x80004005)); }
    }
}
