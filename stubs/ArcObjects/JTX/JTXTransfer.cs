// Stand-in for the workflow core (ESRI.ArcGIS.JTX): configuration transfer. Configuration XML is <JTX> with one element
// per object, named by its type, whose attribute table names the table of the data file that its rows (copied as they
// are) belong to; the whole configuration is one such element per configuration table. Importing merges each row into
// its table: a row whose name (the table's key column) is held already replaces that row and keeps its ID, another
// row is added (with a new ID where its ID is taken). Reading the XML finds its conflicts: an extended-property
// table (JTX_AUX_PROPS) that the database lacks, and a map (JTX_MAPS) of a name that the database holds.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX
{
    public partial class JTXDatabase : IJTXTransfer
    {
        /// <summary>The configuration tables and the column that names a row (null: a row is known by all its columns).</summary>
        private static readonly Dictionary<string, string> ConfigTables = new Dictionary<string, string>
        {
            { "Properties", "name" }, { "Users", "name" }, { "Groups", "name" }, { "GroupMembers", null }, { "Privileges", "name" },
            { "GroupPrivileges", null }, { "ActivityTypes", "name" }, { "Statuses", "name" }, { "Priorities", "name" },
            { "NotificationTypes", "type" }, { "NotificationSubscribers", null }, { "DataWorkspaces", "name" },
            { "JTX_JOB_TYPES", "JOB_TYPE_NAME" }, { "JTX_MAPS", "MAP_NAME" }, { "JTX_TA_WORKFLOWS", "ALIAS" },
            { "JTX_QUERY_CONTAINERS", "CONTAINER_NAME" }, { "JTX_JOB_QUERIES", "QUERY_NAME" }, { "JTX_STEP_TYPES", "STEP_TYPE_NAME" },
            { "JTX_JOB_TYPE_STEP", null }, { "JTX_JOB_TYPE_STEP_XREF", null }, { "JTX_AUX_PROPS", "TABLE_NAME" },
            { "JTX_PROP_RELATIONSHIPS", "TABLE_NAME" }, { "JTX_HOLD_TYPES", "HOLD_TYPE_NAME" }, { "JTX_WORKFLOWS", "NAME" },
            { "JTX_JOB_FILTERS", "NAME" }, { "JTX_REPORTS", "NAME" }, { "JTX_SPAT_NOTIF_RULES", "NAME" }, { "JTX_OBJECT_PERMISSIONS", null },
        };

        /// <summary>The XML is the document itself, or else the name of its file.</summary>
        public IJTXXMLStreamReader ReadXML(string xml, out bool cancel)
        {
            cancel = false;
            XElement root = xml.TrimStart().StartsWith("<") ? XElement.Parse(xml) : XDocument.Load(xml).Root;
            if (root.Name != "JTX")
                throw new ArgumentException("The XML holds no workflow configuration");
            JTXXMLStreamReader reader = new JTXXMLStreamReader(root);
            foreach (XElement obj in root.Elements())
                foreach (XElement row in obj.Elements())
                {
                    string table = (string)obj.Attribute("table");
                    if (table == "JTX_AUX_PROPS" && Store.Document.Root.Element((string)row.Attribute("TABLE_NAME")) == null)
                        reader.Conflicts.Add(new JTXMissingTableConflict(Store, row));
                    else if (table == "JTX_MAPS" && Store.Find("JTX_MAPS", "MAP_NAME", (string)row.Attribute("MAP_NAME")) != null)
                        reader.Conflicts.Add(new JTXMapDocumentConflict(Store, row));
                }
            return reader;
        }

        /// <summary>Imports what the reader read, as its conflicts were resolved; with a conflict left, nothing is imported and cancel is set.</summary>
        public void ImportXML(string xml, out bool cancel, IJTXXMLStreamReader reader)
        {
            JTXXMLStreamReader read = (JTXXMLStreamReader)(reader ?? ReadXML(xml, out cancel));
            cancel = read.Conflicts.Any(c => !c.Resolved);
            if (cancel)
                return;
            foreach (XElement obj in read.Root.Elements())
                foreach (XElement source in obj.Elements())
                {
                    JTXImportConflict conflict = read.Conflicts.FirstOrDefault(c => c.Row == source);
                    if (!(conflict is JTXMissingTableConflict missing && missing.Skip))
                        Merge((string)obj.Attribute("table"), (conflict as JTXMapDocumentConflict)?.Imported ?? source);
                }
        }

        private void Merge(string table, XElement source)
        {
            XElement row = new XElement(source);
            string key = ConfigTables.TryGetValue(table, out string k) ? k : null;
            XAttribute id = row.Attributes().FirstOrDefault(a => key != null && (a.Name == "id" || a.Name.LocalName.EndsWith("_ID", StringComparison.Ordinal)));
            List<XElement> rows = JTXTables.Rows(Store, table).ToList();
            XElement existing = key != null ? rows.FirstOrDefault(r => string.Equals((string)r.Attribute(key), (string)row.Attribute(key), StringComparison.OrdinalIgnoreCase))
                : rows.FirstOrDefault(r => XNode.DeepEquals(r, row));
            if (existing != null && key == null)
                return;
            if (existing != null)
            {
                if (id != null) id.Value = (string)existing.Attribute(id.Name) ?? id.Value;
                existing.ReplaceAttributes(row.Attributes());
                return;
            }
            if (id != null && int.TryParse(id.Value, out _) && rows.Any(r => (string)r.Attribute(id.Name) == id.Value))
                id.Value = (rows.Max(r => (int?)r.Attribute(id.Name) ?? 0) + 1).ToString(CultureInfo.InvariantCulture);
            JTXTables.Table(Store, table).Add(row);
        }

        public string ExportConfiguration()
        {
            return new XElement("JTX", ConfigTables.Keys.Select(t => Store.Document.Root.Element(t)).Where(t => t != null)
                .Select(t => new XElement(t.Name, new XAttribute("table", t.Name.LocalName), t.Elements()))).ToString();
        }

        public void ClearDatabase()
        {
            foreach (string table in ConfigTables.Keys)
                Store.Document.Root.Element(table)?.RemoveNodes();
        }
    }

    internal class JTXXMLStreamReader : IJTXXMLStreamReader, IJTXImportConflictSet
    {
        internal readonly XElement Root;
        internal readonly List<JTXImportConflict> Conflicts = new List<JTXImportConflict>();
        public JTXXMLStreamReader(XElement root) { Root = root; }
        public string[] ObjectNames => Root.Elements().Select(e => e.Name.LocalName).ToArray();
        public IJTXImportConflictSet ImportConflicts => this;
        public int Count => Conflicts.Count;
        public IJTXImportConflict this[int index] => Conflicts[index];
    }

    internal abstract class JTXImportConflict : JTXRow, IJTXImportConflict
    {
        protected JTXImportConflict(JTXDataStore s, XElement row) : base(s, row) { }
        public abstract string Description { get; }
        public bool Resolvable => true;
        public bool Resolved { get; protected set; }
        public virtual bool Resolve() { return Resolved = true; }
    }

    /// <summary>The extended-property table that an imported JTX_AUX_PROPS row names is missing: it is resolved once the table exists, or when skipped (the row is then not imported).</summary>
    internal class JTXMissingTableConflict : JTXImportConflict, IJTXImportConflictAuxPropTableNotExist
    {
        public JTXMissingTableConflict(JTXDataStore s, XElement row) : base(s, row) { }
        public string TableName => Get("TABLE_NAME");
        public override string Description => "The extended property table " + TableName + " does not exist";
        /// <summary>The object ID, the foreign key (the job ID) and the FIELDS of the row, as text.</summary>
        public IFields Fields => new GdbFields(new[] { new GdbField { Name = "OBJECTID", Type = esriFieldType.esriFieldTypeOID }, new GdbField { Name = Get("FOREIGN_KEY") ?? "JOB_ID", Type = esriFieldType.esriFieldTypeInteger } }
            .Concat((Get("FIELDS") ?? "").Split(new[] { ',' }, StringSplitOptions.RemoveEmptyEntries).Select(f => new GdbField { Name = f.Trim(), Type = esriFieldType.esriFieldTypeString })));
        public bool CanSkip => true;
        public bool Skip { get; set; }
        public override bool Resolve() { return Resolved = Skip || Data.Document.Root.Element(TableName) != null; }
    }

    /// <summary>
    /// An imported map whose name the database holds: imported as it is (the default), without its document (the
    /// database's map keeps its document), or with the document of the file DocumentPath.
    /// </summary>
    internal class JTXMapDocumentConflict : JTXImportConflict, IJTXImportConflictMapDocument
    {
        public JTXMapDocumentConflict(JTXDataStore s, XElement row) : base(s, row) { }
        public override string Description => "The map " + Get("MAP_NAME") + " exists";
        public jtxMapType MapType => jtxMapType.jtxMapTypeJobTypeBase;
        public jtxConflictAction Action { get; set; } = jtxConflictAction.jtxConflictActionImportDocument;
        public string DocumentPath { get; set; }
        /// <summary>Writes the imported map's document (its file, read beside the data file) to the file.</summary>
        public void ExportToFile(string fileName) { new JTXMap(Data, Row).CopyToLocation(fileName); }

        /// <summary>The row to import, as the action makes it.</summary>
        internal XElement Imported
        {
            get
            {
                XElement row = new XElement(Row);
                if (Action == jtxConflictAction.jtxConflictActionImportDocument)
                    return row;
                XElement held = Data.Find("JTX_MAPS", "MAP_NAME", Get("MAP_NAME"));
                row.SetAttributeValue("FILE", Action == jtxConflictAction.jtxConflictActionReplaceDocument ? Path.GetFullPath(DocumentPath) : (string)held?.Attribute("FILE"));
                row.SetAttributeValue("DIRECTORY", Action == jtxConflictAction.jtxConflictActionReplaceDocument ? null : (string)held?.Attribute("DIRECTORY"));
                return row;
            }
        }
    }
}
