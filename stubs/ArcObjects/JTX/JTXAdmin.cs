// Stand-in for the workflow core (ESRI.ArcGIS.JTX): the job types' AOI base maps and map documents, the database's
// map documents (table JTX_MAPS: MAP_ID, MAP_NAME, FILE, DIRECTORY, PAGE_LAYOUT_ONLY), the local settings and the
// task-assistant workflow records (table JTX_TA_WORKFLOWS: ALIAS, WORKFLOW, STYLE), as the administration tools use them.
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using Microsoft.Win32;

namespace ESRI.ArcGIS.JTX
{
    public interface IJTXJobTypeSet { int Count { get; } IJTXJobType this[int index] { get; } }
    public interface IJTXJobTypeEdit : IJTXJobType { new Carto.IMap AOIBaseMap { get; set; } void Store(); }
    public partial interface IJTXMap
    {
        string Name { get; }
        bool PageLayoutOnly { get; }
        string Directory { get; set; }
        Carto.IMapDocument MapDocument { get; }
        void CopyToLocation(string fileName);
    }
    public interface IJTXMapSet { int Count { get; } IJTXMap this[int index] { get; } }
    public partial interface IJTXConfiguration3 : IJTXConfiguration2 { IJTXMapSet JTXMaps { get; } }
    public partial interface IJTXLocalSettings { string JobsPath { get; } }
    public interface IJTXTaskAssistantWorkflowRecord { string Alias { get; set; } void StoreWorkflowXMLFile(string xmlFileName, string styleFileName); }
    public interface IJTXTaskAssistantWorkflowRecordSet { void Reset(); IJTXTaskAssistantWorkflowRecord Next(); }

    internal class JTXJobTypeSet : JTXSet<IJTXJobType>, IJTXJobTypeSet { public JTXJobTypeSet(IEnumerable<IJTXJobType> i) : base(i) { } }
    internal class JTXMapSet : JTXSet<IJTXMap>, IJTXMapSet { public JTXMapSet(IEnumerable<IJTXMap> i) : base(i) { } }
    internal class JTXTaskAssistantWorkflowRecordSet : JTXSet<IJTXTaskAssistantWorkflowRecord>, IJTXTaskAssistantWorkflowRecordSet
    {
        public JTXTaskAssistantWorkflowRecordSet(IEnumerable<IJTXTaskAssistantWorkflowRecord> i) : base(i) { }
    }

    internal partial class JTXConfiguration : IJTXConfiguration3, IJTXLocalSettings
    {
        public IJTXJobTypeSet JobTypes => new JTXJobTypeSet(JTXTables.Rows(m_store, "JTX_JOB_TYPES").Select(r => (IJTXJobType)new JTXJobType(m_store, r)));
        public IJTXMapSet JTXMaps => new JTXMapSet(JTXTables.Rows(m_store, "JTX_MAPS").Select(r => (IJTXMap)new JTXMap(m_store, r)));

        /// <summary>The jobs folder of this machine: HKLM\Software\ESRI\WMX\10.8, value JobsPath.</summary>
        public string JobsPath
        {
            get
            {
                using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"Software\ESRI\WMX\10.8"))
                    return key?.GetValue("JobsPath") is string path ? Environment.ExpandEnvironmentVariables(path) : null;
            }
        }

        public IJTXTaskAssistantWorkflowRecordSet TaskAssistantWorkflowRecords => new JTXTaskAssistantWorkflowRecordSet(
            JTXTables.Rows(m_store, "JTX_TA_WORKFLOWS").Select(r => (IJTXTaskAssistantWorkflowRecord)new JTXTaskAssistantWorkflowRecord(m_store, r)));

        public IJTXTaskAssistantWorkflowRecord GetTaskAssistantWorkflowRecord(string alias)
        {
            XElement row = JTXTables.Find(m_store, "JTX_TA_WORKFLOWS", "ALIAS", alias);
            return row == null ? null : new JTXTaskAssistantWorkflowRecord(m_store, row);
        }

        public void AddTaskAssistantWorkflowRecord(string alias, string xmlFileName, string styleFileName)
        {
            XElement row = new XElement("Row", new XAttribute("ALIAS", alias));
            JTXTables.Table(m_store, "JTX_TA_WORKFLOWS").Add(row);
            new JTXTaskAssistantWorkflowRecord(m_store, row).StoreWorkflowXMLFile(xmlFileName, styleFileName);
        }
    }

    /// <summary>A task-assistant workflow kept in the database: the text of its workflow file and of its style file, if there is one.</summary>
    internal class JTXTaskAssistantWorkflowRecord : JTXRow, IJTXTaskAssistantWorkflowRecord
    {
        public JTXTaskAssistantWorkflowRecord(JTXDataStore s, XElement r) : base(s, r) { }
        public string Alias { get { return Get("ALIAS"); } set { Set("ALIAS", value); } }
        public void StoreWorkflowXMLFile(string xmlFileName, string styleFileName)
        {
            Set("WORKFLOW", File.ReadAllText(xmlFileName));
            Set("STYLE", File.Exists(styleFileName) ? File.ReadAllText(styleFileName) : null);
        }
    }

    internal partial class JTXJobType : IJTXJobTypeEdit
    {
        /// <summary>The job type's map document: the row of JTX_MAPS that column MAP_ID names.</summary>
        public IJTXMap JobMap { get { XElement m = JTXTables.Find(Data, "JTX_MAPS", "MAP_ID", GetInt("MAP_ID")); return m == null ? null : new JTXMap(Data, m); } }

        /// <summary>The AOI base map is kept in memory with the job type's row: a copy of the map stored (its name and layers).</summary>
        public Carto.IMap AOIBaseMap
        {
            get { return Copy(Row.Annotation<Carto.IMap>()); }
            set { Row.RemoveAnnotations<Carto.IMap>(); if (value != null) Row.AddAnnotation(Copy(value)); }
        }

        private static Carto.IMap Copy(Carto.IMap map)
        {
            if (map == null) return null;
            Carto.MapClass copy = new Carto.MapClass { Name = map.Name };
            for (int i = map.LayerCount - 1; i >= 0; i--) copy.AddLayer(map.get_Layer(i));
            return copy;
        }

        /// <summary>The changes are already in the data held in memory.</summary>
        public void Store() { }
    }

    /// <summary>
    /// A map document of the database: FILE names the stored document (read from the data file's folder). A linked
    /// map's document is &lt;DIRECTORY&gt;\&lt;MAP_NAME&gt;.mxd instead.
    /// </summary>
    internal partial class JTXMap : JTXRow, IJTXMap
    {
        public JTXMap(JTXDataStore s, XElement r) : base(s, r) { }
        public string Name => Get("MAP_NAME");
        public bool PageLayoutOnly => (bool?)Row.Attribute("PAGE_LAYOUT_ONLY") ?? false;
        public string Directory { get { return Get("DIRECTORY") ?? ""; } set { Set("DIRECTORY", value); } }
        private string FileName => Directory.Length > 0 ? Path.Combine(Directory, Name + ".mxd") : Path.Combine(Path.GetDirectoryName(Path.GetFullPath(Data.FileName)), Get("FILE"));
        public Carto.IMapDocument MapDocument => new JTXMapDocument { DocumentFilename = FileName };
        public void CopyToLocation(string fileName) { File.Copy(FileName, fileName, true); }
    }

    /// <summary>A map document read from its file; the stand-in reads no layout from it, so its page layout is empty.</summary>
    internal class JTXMapDocument : Carto.IMapDocument
    {
        public string DocumentFilename { get; set; }
        public Carto.IPageLayout PageLayout { get; } = new Carto.PageLayoutClass();
    }
}
