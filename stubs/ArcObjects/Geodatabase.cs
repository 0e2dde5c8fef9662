// Stand-in for the host's Geodatabase library: the names that the host declarations and their callers use.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.Linq;
using System.Runtime.InteropServices;
using System.Text.RegularExpressions;
using System.Xml.Linq;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.Geodatabase
{
    public interface IClass { string OIDFieldName { get; } IFields Fields { get; } int FindField(string Name); }
    public interface ICursor { IRow NextRow(); IFields Fields { get; } int FindField(string Name); }
    public interface IDEBrowseOptions { }
    public interface IDEDatasetType { }
    public interface IDEGeoDataset { }
    public interface IDEGeoDatasetType { }
    public interface IDETable { }
    public interface IDEWorkspace { }
    public interface IDataElement { }
    public interface IDataElementType { }
    public interface IDataset { esriSystem.IName FullName { get; } string Name { get; } IWorkspace Workspace { get; } string BrowseName { get; } Geodatabase.IEnumDataset Subsets { get; } esriDatasetType Type { get; } }
    public interface IDatasetName { IWorkspaceName WorkspaceName { get; set; } string Name { get; } IEnumDatasetName SubsetNames { get; } }
    public interface IDifferenceCursor { }
    public interface IEnumGPName { }
    public interface IEnumGPValue { }
    public interface IFIDSet { }
    public interface IFeatureClass : IObjectClass
    {
        string ShapeFieldName { get; }
        esriGeometryType ShapeType { get; }
        IFeatureCursor Search(IQueryFilter filter, bool Recycling);
        Geodatabase.IField AreaField { get; }
        Geodatabase.IField LengthField { get; }
        esriFeatureType FeatureType { get; }
        object Extension { get; }
    }
    public interface IFeatureCursor { IFeature NextFeature(); }
    public interface IRepresentationClass { IRepresentationRules RepresentationRules { get; } }
    public interface IRepresentationRules { void Reset(); void Next(out int ruleID, out IRepresentationRule rule); string Name(int ruleID); }
    public interface IRepresentationRule { }
    public interface IField { string Name { get; } esriFieldType Type { get; } int Length { get; } bool Editable { get; } IDomain Domain { get; } string AliasName { get; } }
    public interface IFields { int FieldCount { get; } IField get_Field(int Index); int FindField(string Name); IField Field(int Index); }
    public interface IGPChoiceList { }
    public interface IGPCodedValueDomain { }
    public interface IGPDataType { string Name { get; } }
    public interface IGPDescribe { }
    public interface IGPDomain { }
    public interface IGPMessage { }
    public interface IGPMessageManager { }
    public interface IGPMessages { }
    public interface IGPMessagesCallback { }
    public interface IGPName { }
    public interface IGPToolTip { }
    public interface IGPValue
    {
        string GetAsText();
        IGPMessage SetAsText(string text);
        bool IsEmpty();
        void Empty();
    }
    public interface IGPVariable { }
    public interface IGeometryDef { }
    public interface IGxFilterInfo { }
    public interface IIndexes { }
    public interface IQueryFilter { string WhereClause { get; set; } string SubFields { set; } }
    public interface IRaster { }
    public interface IRasterDataset { }
    public interface IRecordSet { }
    public interface IRow
    {
        object get_Value(int Index);
        void set_Value(int Index, object Value);
        void Store();
        int OID { get; }
        bool HasOID { get; }
        IFields Fields { get; }
        ITable Table { get; }
    }
    public interface IRowBuffer { }
    public interface ISelectionSet { int Count { get; } void Search(Geodatabase.IQueryFilter pQI, bool p1, out Geodatabase.ICursor pFCursor); }
    public partial interface ITable : IClass
    {
        ICursor Update(IQueryFilter QueryFilter, bool Recycling);
        IFields Fields { get; }
        int FindField(string Name);
        void AddField(IField Field);
        ICursor Search(IQueryFilter QueryFilter, bool Recycling);
        IRow CreateRow();
        void DeleteSearchedRows(Geodatabase.IQueryFilter ipFilter);
}
    public interface ITin { }
    public interface ITopology { }
    public interface ITopologyRule { }
    public interface IVersion { IVersionInfo VersionInfo { get; } bool HasParent(); string VersionName { get; } }
    public interface IWorkspace { esriSystem.IPropertySet ConnectionProperties { get; } IEnumDatasetName get_DatasetNames(esriDatasetType DatasetType); Geodatabase.IEnumDataset get_Datasets(Geodatabase.esriDatasetType esriDTFeatureDataset); IEnumDatasetName DatasetNames(esriDatasetType DatasetType); IEnumDataset Datasets(esriDatasetType DatasetType); }
    public partial interface IFeatureWorkspace { ITable OpenTable(string Name); IFeatureClass OpenFeatureClass(string Name); IQueryDef CreateQueryDef(); }
    public interface IDatabaseConnectionInfo2 { esriConnectionDBMS ConnectionDBMS { get; } }
    public enum esriConnectionDBMS { esriDBMS_Unknown, esriDBMS_Oracle, esriDBMS_Informix, esriDBMS_SQLServer, esriDBMS_DB2, esriDBMS_PostgreSQL }
    /// <summary>A query filter keeps the where clause set on it.</summary>
    public class QueryFilterClass : QueryFilter { public string WhereClause { get; set; } public string SubFields { get; set; } }
    public interface IWorkspaceDataElements { }
    public interface IWorkspaceEdit
    {
        void StartEditing(bool withUndoRedo);
        void StopEditing(bool saveEdits);
        bool IsBeingEdited();
        void StartEditOperation();
        void StopEditOperation();
        void AbortEditOperation();
    }
    public interface IWorkspaceEditEvents { }
    public interface IWorkspaceExtension { }
    public interface IWorkspaceExtensionControl { }
    [ComImport, Guid("5C4D2C3D-6C1E-4F0B-9C7E-1D2B3A4F5E70"), InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IWorkspaceFactory { IWorkspace OpenFromFile(string fileName, int hWnd); IWorkspace Open(esriSystem.IPropertySet ConnectionProperties, int hWnd); }
    public interface IWorkspaceFactory2
    {
        IWorkspace Open(esriSystem.IPropertySet ConnectionProperties, int hWnd);
        IWorkspace OpenFromFile(string fileName, int hWnd);
        IWorkspaceName Create(string parentDirectory, string Name, esriSystem.IPropertySet ConnectionProperties, int hWnd);
        bool ContainsWorkspace(string parentDirectory, esriSystem.IFileNames fileNames);
        IWorkspaceName GetWorkspaceName(string parentDirectory, esriSystem.IFileNames fileNames);
        esriSystem.UID GetClassID();
        bool IsWorkspace(string fileName);
        esriSystem.IPropertySet ReadConnectionPropertiesFromFile(string fileName);
        string get_WorkspaceDescription(bool plural);
        esriWorkspaceType WorkspaceType { get; }
        bool Copy(IWorkspaceName WorkspaceName, string destinationFolder, out IWorkspaceName workspaceNameCopy);
        bool Move(IWorkspaceName WorkspaceName, string destinationFolder);
    }
    public interface IWorkspaceHelper { }
    public interface IWorkspaceName { esriSystem.IPropertySet ConnectionProperties { get; } }
    public enum esriDatasetType { esriDTTable, esriDTFeatureClass, esriDTFeatureDataset, esriDTAny, esriDTToolbox }
    public enum esriDifferenceType {  }
    public enum esriFeatureType { esriFTSimple, esriFTAnnotation, esriFTCoverageAnnotation, esriFTDimension, esriFTSimpleEdge, esriFTSimpleJunction, esriFTComplexEdge, esriFTComplexJunction }
    public enum esriRelCardinality { esriRelCardinalityOneToOne, esriRelCardinalityOneToMany, esriRelCardinalityManyToMany }
    public enum esriVersionAccess { esriVersionAccessPrivate, esriVersionAccessProtected, esriVersionAccessPublic }
    public enum esriFieldType { esriFieldTypeOID, esriFieldTypeGeometry, esriFieldTypeGlobalID, esriFieldTypeInteger, esriFieldTypeDate, esriFieldTypeSmallInteger, esriFieldTypeSingle, esriFieldTypeDouble, esriFieldTypeBlob, esriFieldTypeRaster, esriFieldTypeString, esriFieldTypeGUID }
    public enum esriGPMessageType { esriGPMessageTypeEmpty }
    public enum esriMetadataSyncAction {  }
    public enum esriNetworkTravelModeUnitsDomainType {  }
    public enum esriTopologyRuleType {  }
    public enum esriWorkspaceType {  }
    public interface IObjectClass : IClass { string AliasName { get; } }
    public interface IFeature : IRow { IGeometry Shape { get; set; } IGeometry ShapeCopy { get; } }
    public interface IGeoDataset { ISpatialReference SpatialReference { get; } IEnvelope Extent { get; } }
    public interface IArchivableObject { bool IsArchiving { get; } }
    public interface IArchivableClass { ITable Archive { get; } IArchiveRegistrationInfo ArchiveRegistrationInfo { get; } }
    public interface IArchiveRegistrationInfo { string ArchiveTableName { get; } string FromFieldName { get; } string ToFieldName { get; } }
    public interface ISubtypes { bool HasSubtype { get; } IDomain get_Domain(int SubtypeCode, string FieldName); IEnumSubtype Subtypes { get; } int DefaultSubtypeCode { get; } }
    public interface IRowSubtypes { int SubtypeCode { get; set; } }
    public interface IDomain { string Name { get; } }
    public interface ICodedValueDomain : IDomain { int CodeCount { get; } object get_Value(int Index); string get_Name(int Index); }
    public interface ISpatialFilter : IQueryFilter
    {
        IGeometry Geometry { get; set; }
        string GeometryField { get; set; }
        esriSpatialRelEnum SpatialRel { get; set; }
    }
    public enum esriSpatialRelEnum { esriSpatialRelUndefined, esriSpatialRelIntersects }
    public interface IQueryDef
    {
        string Tables { get; set; }
        string SubFields { get; set; }
        string WhereClause { get; set; }
        ICursor Evaluate();
    }
    public interface IEnumDatasetName { void Reset(); IDatasetName Next(); }
    [ComImport, Guid("5C4D2C3D-6C1E-4F0B-9C7E-1D2B3A4F5E61"), CoClass(typeof(QueryFilterClass))]
    public interface QueryFilter : IQueryFilter { }
    public class SpatialFilterClass : QueryFilterClass, ISpatialFilter
    {
        public IGeometry Geometry { get; set; }
        public string GeometryField { get; set; }
        public esriSpatialRelEnum SpatialRel { get; set; }
    }

    /// <summary>
    /// Stand-in for a geodatabase: the tables of one XML data file, kept in memory. The root element may name
    /// the DBMS (dbms="PostgreSQL", the default; "SQLServer", "Oracle", ...). Each child element is a table
    /// whose child elements are its rows and whose row attributes are the columns; a column's type is worked
    /// out from its values (whole numbers, decimals, dates as yyyy-MM-ddTHH:mm:ss, text). Table attributes:
    /// oid (the object-ID column, default OBJECTID), shapeType and spatialReference (a feature class with the
    /// geometry in column SHAPE, written as GeometryText reads it), archive (the table holding its archived
    /// versions, with GDB_FROM_DATE and GDB_TO_DATE), aliasName, domains="FIELD:1=Name|2=Name;...", and
    /// subtypes="1=Name|2=Name" (the first is the default).
    /// Where clauses are worked out by WhereClause.
    /// </summary>
    internal partial class GdbWorkspace : IWorkspace, IFeatureWorkspace, IWorkspaceEdit, IDatabaseConnectionInfo2, ISQLSyntax
    {
        /// <summary>A qualified name is [database.][owner.]table.</summary>
        public void ParseTableName(string name, out string owner, out string db, out string table)
        {
            string[] parts = name.Split('.');
            table = parts[parts.Length - 1];
            owner = parts.Length > 1 ? parts[parts.Length - 2] : "";
            db = parts.Length > 2 ? parts[parts.Length - 3] : "";
        }
        /// <summary>Each element of the root is a table (a feature class where it has a shape type), as OpenTable finds it.</summary>
        public IEnumDataset get_Datasets(esriDatasetType type) { return new GdbEnumDataset(Root.Elements().Select(t => (IDataset)OpenTable(t.Name.LocalName)).Where(d => type == esriDatasetType.esriDTAny || d.Type == type)); }
        internal readonly XElement Root;
        private XElement m_saved;
        public GdbWorkspace(XElement root) { Root = root; }
        public static GdbWorkspace Open(string fileName) { return new GdbWorkspace(XDocument.Load(fileName).Root) { FileName = fileName }; }

        public esriConnectionDBMS ConnectionDBMS =>
            (esriConnectionDBMS)Enum.Parse(typeof(esriConnectionDBMS), "esriDBMS_" + ((string)Root.Attribute("dbms") ?? "PostgreSQL"));
        /// <summary>
        /// Connection properties are null in this stub, unlike ArcObjects, where a workspace gives
        /// the property set it was opened with.
        /// </summary>
        public esriSystem.IPropertySet ConnectionProperties => null;

        public ITable OpenTable(string Name)
        {
            XElement t = Root.Elements().FirstOrDefault(e => e.Name.LocalName.Equals(Name, StringComparison.OrdinalIgnoreCase));
            if (t == null) throw new COMException("Table not found: " + Name, unchecked((int)0x80040351));
            return t.Attribute("shapeType") != null ? new GdbFeatureClass(this, t) : new GdbTable(this, t);
        }
        public IFeatureClass OpenFeatureClass(string Name) { return (IFeatureClass)OpenTable(Name); }
        public IQueryDef CreateQueryDef() { return new GdbQueryDef(this); }
        /// <summary>
        /// The dataset type is ignored in this stub, so every table in the data file is named,
        /// tables and feature classes alike. ArcObjects gives only the names of datasets of the
        /// type asked for.
        /// </summary>
        public IEnumDatasetName get_DatasetNames(esriDatasetType DatasetType)
        {
            return new GdbDatasetNames(Root.Elements().Select(e => new GdbDatasetName(this, e.Name.LocalName)).ToList());
        }

        // An edit session keeps a copy of the data, given back when it ends without saving.
        public void StartEditing(bool withUndoRedo) { m_saved = new XElement(Root); }
        public void StopEditing(bool saveEdits)
        {
            if (!saveEdits && m_saved != null) Root.ReplaceNodes(m_saved.Nodes());
            m_saved = null;
        }
        public bool IsBeingEdited() { return m_saved != null; }
        /// <summary>
        /// StartEditOperation, StopEditOperation and AbortEditOperation do nothing in this stub, so
        /// aborting an operation keeps its edits. In ArcObjects, AbortEditOperation rolls back the
        /// edits made since StartEditOperation. Only StopEditing(false) discards edits here, and it
        /// discards the whole session.
        /// </summary>
        public void StartEditOperation() { }
        public void StopEditOperation() { }
        public void AbortEditOperation() { }
        public IEnumDatasetName DatasetNames(esriDatasetType DatasetType) { return get_DatasetNames(DatasetType); }
        public IEnumDataset Datasets(esriDatasetType DatasetType) { return get_Datasets(DatasetType); }
        /// <summary>The data file the workspace was read from, if any.</summary>
        internal string FileName;
    }

    internal class GdbDatasetName : IDatasetName, esriSystem.IName
    {
        private readonly GdbWorkspace m_ws;
        public GdbDatasetName(GdbWorkspace ws, string name) { m_ws = ws; Name = name; }
        public string Name { get; }
        public string NameString => Name;
        public IEnumDatasetName SubsetNames => null;
        public IWorkspaceName WorkspaceName { get; set; }
        public object Open() { return m_ws.OpenTable(Name); }
    }

    internal class GdbDatasetNames : IEnumDatasetName
    {
        private readonly List<GdbDatasetName> m_names;
        private int m_next;
        public GdbDatasetNames(List<GdbDatasetName> names) { m_names = names; }
        public void Reset() { m_next = 0; }
        public IDatasetName Next() { return m_next < m_names.Count ? m_names[m_next++] : null; }
    }

    internal class GdbField : IField
    {
        public string AliasName { get; set; }
        public string Name { get; set; }
        public esriFieldType Type { get; set; }
        /// <summary>
        /// Every field reports a length of 255 in this stub, whatever its type or values. In
        /// ArcObjects, Length is the length the field was defined with.
        /// </summary>
        public int Length => 255;
        public bool Editable => Type != esriFieldType.esriFieldTypeOID;
        public IDomain Domain { get; set; }
    }

    internal class GdbFields : IFields
    {
        internal readonly List<GdbField> List;
        public GdbFields(IEnumerable<GdbField> fields) { List = fields.ToList(); }
        public int FieldCount => List.Count;
        public IField get_Field(int Index) { return List[Index]; }
        public int FindField(string Name)
        {
            int i = List.FindIndex(f => f.Name.Equals(Name, StringComparison.OrdinalIgnoreCase));
            return i >= 0 || Name.IndexOf('.') < 0 ? i : FindField(Name.Substring(Name.LastIndexOf('.') + 1));
        }
        public IField Field(int Index) { return List[Index]; }
    }

    internal partial class GdbWorkspace : IWorkspaceDomains
    {
        /// <summary>A coded value domain is named after the field that a table's "domains" attribute gives it to.</summary>
        public IDomain get_DomainByName(object name)
        {
            string codes = Root.Elements().SelectMany(t => ((string)t.Attribute("domains") ?? "").Split(';'))
                .Select(d => d.Split(new[] { ':' }, 2)).Where(d => d.Length == 2 && d[0] == (string)name).Select(d => d[1]).FirstOrDefault();
            return codes == null ? null : new GdbCodedDomain((string)name, codes);
        }
    }

    internal class GdbCodedDomain : ICodedValueDomain
    {
        private readonly string[][] m_codes;
        public GdbCodedDomain(string name, string codes) { Name = name; m_codes = codes.Split('|').Select(c => c.Split(new[] { '=' }, 2)).ToArray(); }
        public string Name { get; }
        public int CodeCount => m_codes.Length;
        public object get_Value(int Index) { return m_codes[Index][0]; }
        public string get_Name(int Index) { return m_codes[Index][1]; }
    }

    internal partial class GdbTable : ITable, IObjectClass, IDataset, IArchivableObject, IArchivableClass, IArchiveRegistrationInfo, ISubtypes
    {
        public string BrowseName => Name; public IEnumDataset Subsets => new GdbEnumDataset(new IDataset[0]); public void DeleteSearchedRows(IQueryFilter filter) { foreach (GdbRow r in Query(filter).Rows().ToList()) r.Element.Remove(); }
        internal readonly GdbWorkspace Workspace;
        internal readonly XElement Element;
        public GdbTable(GdbWorkspace ws, XElement table)
        {
            Workspace = ws;
            Element = table;
            Dictionary<string, string> domains = ((string)table.Attribute("domains") ?? "").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries)
                .Select(d => d.Split(new[] { ':' }, 2)).ToDictionary(d => d[0], d => d[1]);
            Fields = new GdbFields(table.Elements().SelectMany(r => r.Attributes()).Select(a => a.Name.LocalName).Distinct().Select(n => new GdbField
            {
                Name = n,
                Type = n.Equals(OIDFieldName, StringComparison.OrdinalIgnoreCase) ? esriFieldType.esriFieldTypeOID
                    : n == "SHAPE" && this is IFeatureClass ? esriFieldType.esriFieldTypeGeometry : TypeOf(table.Elements().Select(r => (string)r.Attribute(n)).Where(v => v != null)),
                Domain = domains.ContainsKey(n) ? new GdbCodedDomain(n, domains[n]) : null,
            }));
        }

        private static esriFieldType TypeOf(IEnumerable<string> values)
        {
            if (values.All(v => int.TryParse(v, NumberStyles.Integer, CultureInfo.InvariantCulture, out _))) return esriFieldType.esriFieldTypeInteger;
            if (values.All(v => double.TryParse(v, NumberStyles.Float, CultureInfo.InvariantCulture, out _))) return esriFieldType.esriFieldTypeDouble;
            if (values.All(v => DateTime.TryParseExact(v, "s", CultureInfo.InvariantCulture, DateTimeStyles.None, out _))) return esriFieldType.esriFieldTypeDate;
            return esriFieldType.esriFieldTypeString;
        }

        internal GdbFields Fields;
        IFields ITable.Fields => Fields;
        IFields IClass.Fields => Fields;
        public string Name => Element.Name.LocalName;
        public string AliasName => (string)Element.Attribute("aliasName") ?? Name;
        public string OIDFieldName => (string)Element.Attribute("oid") ?? "OBJECTID";
        IWorkspace IDataset.Workspace => Workspace;
        public esriSystem.IName FullName => new GdbDatasetName(Workspace, Name);
        public int FindField(string Name) { return Fields.FindField(Name); }
        public void AddField(IField Field) { Fields.List.Add(new GdbField { Name = Field.Name, Type = Field.Type }); }

        internal IEnumerable<GdbRow> Rows => Element.Elements().Select(NewRow).ToList();
        internal virtual GdbRow NewRow(XElement row) { return new GdbRow(this, row); }
        internal GdbCursor Query(IQueryFilter filter)
        {
            // Only the filter's where clause and geometry are read; its SubFields is not. Every
            // column of a found row can therefore still be read here, unlike ArcObjects, where a
            // search fetches only the sub-fields asked for.
            Func<GdbRow, bool> where = WhereClause.Parse(filter?.WhereClause, Workspace);
            IGeometry shape = (filter as ISpatialFilter)?.Geometry;
            return new GdbCursor(Fields, Rows.Where(r => where(r) && (shape == null || !((IRelationalOperator)shape).Disjoint(((IFeature)r).Shape))));
        }
        /// <summary>
        /// Recycling is ignored in this stub: each row handed out is its own object over its own
        /// XML element. An ArcObjects recycling cursor hands back the same row object each time,
        /// with its values overwritten.
        /// </summary>
        public ICursor Search(IQueryFilter QueryFilter, bool Recycling) { return Query(QueryFilter); }
        public ICursor Update(IQueryFilter QueryFilter, bool Recycling) { return Query(QueryFilter); }
        public IRow CreateRow()
        {
            int oid = Element.Elements().Select(r => (int?)r.Attribute(OIDFieldName) ?? 0).DefaultIfEmpty(0).Max() + 1;
            XElement row = new XElement("Row", new XAttribute(OIDFieldName, oid));
            Element.Add(row);
            return NewRow(row);
        }

        public bool IsArchiving => Element.Attribute("archive") != null;
        public ITable Archive => IsArchiving ? Workspace.OpenTable(ArchiveTableName) : null;
        public IArchiveRegistrationInfo ArchiveRegistrationInfo => IsArchiving ? this : null;
        public string ArchiveTableName => (string)Element.Attribute("archive");
        public string FromFieldName => "GDB_FROM_DATE";
        public string ToFieldName => "GDB_TO_DATE";

        public bool HasSubtype => Element.Attribute("subtypes") != null;
        /// <summary>
        /// No subtype ever has a domain in this stub; the result is null for any code and field. In
        /// ArcObjects, this gives the domain that the field has in that subtype. Field domains here
        /// come only from the table's domains attribute, through the field's Domain.
        /// </summary>
        public IDomain get_Domain(int SubtypeCode, string FieldName) { return null; }
        public esriDatasetType Type => this is IFeatureClass ? esriDatasetType.esriDTFeatureClass : esriDatasetType.esriDTTable;
        private GdbCodedDomain SubtypeCodes => HasSubtype ? new GdbCodedDomain("", (string)Element.Attribute("subtypes")) : null;
        public IEnumSubtype Subtypes => HasSubtype ? new GdbEnumSubtype(SubtypeCodes) : null;
        public int DefaultSubtypeCode => HasSubtype ? Convert.ToInt32(SubtypeCodes.get_Value(0)) : 0;
    }

    /// <summary>A class's subtypes: their names, with their codes.</summary>
    internal class GdbEnumSubtype : IEnumSubtype
    {
        private readonly GdbCodedDomain m_codes;
        private int m_next;
        public GdbEnumSubtype(GdbCodedDomain codes) { m_codes = codes; }
        public string Next(out int SubtypeCode)
        {
            SubtypeCode = m_next < m_codes.CodeCount ? Convert.ToInt32(m_codes.get_Value(m_next)) : 0;
            return m_next < m_codes.CodeCount ? m_codes.get_Name(m_next++) : null;
        }
        public void Reset() { m_next = 0; }
    }

    internal class GdbFeatureClass : GdbTable, IFeatureClass, IGeoDataset
    {
        public IField AreaField => null; public IField LengthField => null;
        public GdbFeatureClass(GdbWorkspace ws, XElement table) : base(ws, table) { }
        public string ShapeFieldName => "SHAPE";
        public esriGeometryType ShapeType => (esriGeometryType)Enum.Parse(typeof(esriGeometryType), "esriGeometry" + (string)Element.Attribute("shapeType"));
        public ISpatialReference SpatialReference => new NamedSpatialReference((string)Element.Attribute("spatialReference") ?? "Unknown");
        public IEnvelope Extent
        {
            get
            {
                GeometryBagClass bag = new GeometryBagClass();
                object missing = System.Type.Missing;
                foreach (GdbFeature f in Rows) if (f.Shape != null) bag.AddGeometry(f.Shape, ref missing, ref missing);
                return bag.Envelope;
            }
        }
        internal override GdbRow NewRow(XElement row) { return new GdbFeature(this, row); }
        IFeatureCursor IFeatureClass.Search(IQueryFilter QueryFilter, bool Recycling) { return Query(QueryFilter); }
        /// <summary>
        /// Every feature class of the data file is a simple one in this stub, whatever its XML
        /// says. ArcObjects gives the class's own feature type, such as annotation or dimension.
        /// </summary>
        public esriFeatureType FeatureType => esriFeatureType.esriFTSimple;
        public object Extension => null;
    }

    internal class GdbRow : IRow, IRowSubtypes
    {
        internal readonly GdbTable Owner;
        internal readonly XElement Element;
        public GdbRow(GdbTable table, XElement row) { Owner = table; Element = row; }
        public ITable Table => Owner;
        public IFields Fields => Owner.Fields;
        public bool HasOID => true;
        public int OID => (int?)Element.Attribute(Owner.OIDFieldName) ?? -1;
        /// <summary>
        /// The subtype code lives only on this row object in this stub; it is never read from or
        /// written to the row's XML element. Setting it changes nothing in the table, and a row
        /// read again starts at 0. In ArcObjects, it is the value of the class's subtype field.
        /// </summary>
        public int SubtypeCode { get; set; }

        internal object Value(string column)
        {
            int i = Owner.FindField(column);
            if (i < 0) throw new COMException("Field not found: " + column, unchecked((int)0x80040207));
            return get_Value(i);
        }
        public object get_Value(int Index)
        {
            GdbField f = Owner.Fields.List[Index];
            string v = (string)Element.Attribute(f.Name);
            if (v == null) return DBNull.Value;
            switch (f.Type)
            {
                case esriFieldType.esriFieldTypeOID:
                case esriFieldType.esriFieldTypeInteger: return int.Parse(v, CultureInfo.InvariantCulture);
                case esriFieldType.esriFieldTypeDouble: return double.Parse(v, CultureInfo.InvariantCulture);
                case esriFieldType.esriFieldTypeDate: return DateTime.ParseExact(v, "s", CultureInfo.InvariantCulture);
                case esriFieldType.esriFieldTypeGeometry: return GeometryText.Parse(v, ((IGeoDataset)Owner).SpatialReference);
                default: return v;
            }
        }
        public void set_Value(int Index, object Value)
        {
            string v = Value == null || Value is DBNull ? null : Value is DateTime d ? d.ToString("s", CultureInfo.InvariantCulture)
                : Value is IGeometry g ? GeometryText.Write(g) : Convert.ToString(Value, CultureInfo.InvariantCulture);
            Element.SetAttributeValue(Owner.Fields.List[Index].Name, v);
        }
        /// <summary>Values are written into the table as they are set.</summary>
        public void Store() { }
    }

    internal class GdbFeature : GdbRow, IFeature
    {
        public GdbFeature(GdbTable table, XElement row) : base(table, row) { }
        private int ShapeIndex => Owner.FindField("SHAPE");
        public IGeometry Shape
        {
            get { return ShapeIndex < 0 ? null : get_Value(ShapeIndex) as IGeometry; }
            set { set_Value(ShapeIndex, value); }
        }
        /// <summary>
        /// This stub hands back the same geometry the row gives, parsed anew from the SHAPE
        /// attribute on each read. ArcObjects returns a copy that the caller may change without
        /// touching the feature.
        /// </summary>
        public IGeometry ShapeCopy => Shape;
    }

    /// <summary>The rows a search found; a query definition's cursor shows only its sub-fields, by their names.</summary>
    internal class GdbEnumDataset : IEnumDataset
    {
        private readonly IEnumerator<IDataset> m_items;
        public GdbEnumDataset(IEnumerable<IDataset> items) { m_items = items.ToList().GetEnumerator(); }
        public IDataset Next() { return m_items.MoveNext() ? m_items.Current : null; }
        public void Reset() { m_items.Reset(); }
    }
    internal class GdbCursor : ICursor, IFeatureCursor
    {
        private readonly IEnumerator<IRow> m_rows;
        public GdbCursor(IFields fields, IEnumerable<IRow> rows) { Fields = fields; m_rows = rows.ToList().GetEnumerator(); }
        public IFields Fields { get; }
        public int FindField(string Name) { return Fields.FindField(Name); }
        public IRow NextRow() { return m_rows.MoveNext() ? m_rows.Current : null; }
        public IFeature NextFeature() { return (IFeature)NextRow(); }
    }

    /// <summary>A query on one table; the prefix clause DISTINCT gives each set of sub-field values once.</summary>
    internal class GdbQueryDef : IQueryDef, IQueryDef2
    {
        private readonly GdbWorkspace m_ws;
        public GdbQueryDef(GdbWorkspace ws) { m_ws = ws; }
        public string Tables { get; set; }
        public string SubFields { get; set; } = "*";
        public string WhereClause { get; set; }
        public string PrefixClause { get; set; }
        public ICursor Evaluate()
        {
            GdbTable table = (GdbTable)m_ws.OpenTable(Tables.Trim());
            if (SubFields.Trim() == "*")
                return table.Query(new QueryFilterClass { WhereClause = WhereClause });
            string[] names = SubFields.Split(',').Select(n => n.Trim()).ToArray();
            GdbFields fields = new GdbFields(names.Select(n => new GdbField { Name = n, Type = table.Fields.List[table.FindField(n)].Type }));
            IEnumerable<IRow> rows = table.Query(new QueryFilterClass { WhereClause = WhereClause }).Rows()
                .Select(r => (IRow)new GdbRowView(r, fields, names.Select(table.FindField).ToArray()));
            if ("DISTINCT".Equals(PrefixClause?.Trim(), StringComparison.OrdinalIgnoreCase))
                rows = rows.GroupBy(r => string.Join("\n", Enumerable.Range(0, names.Length).Select(i => r.get_Value(i) is DBNull ? "\0" : r.get_Value(i)))).Select(g => g.First());
            return new GdbCursor(fields, rows);
        }
    }

    internal static class GdbCursorRows
    {
        internal static IEnumerable<GdbRow> Rows(this GdbCursor cursor)
        {
            for (IRow r = cursor.NextRow(); r != null; r = cursor.NextRow()) yield return (GdbRow)r;
        }
    }

    /// <summary>A row seen through a query definition's sub-fields.</summary>
    internal class GdbRowView : IRow
    {
        private readonly GdbRow m_row;
        private readonly int[] m_index;
        public GdbRowView(GdbRow row, IFields fields, int[] index) { m_row = row; Fields = fields; m_index = index; }
        public IFields Fields { get; }
        public ITable Table => m_row.Table;
        public bool HasOID => false;
        public int OID => -1;
        public object get_Value(int Index) { return m_row.get_Value(m_index[Index]); }
        public void set_Value(int Index, object Value) { m_row.set_Value(m_index[Index], Value); }
        public void Store() { }
    }

    /// <summary>
    /// Works out a where clause as the DBMS would, on the stand-in's rows: comparisons (=, &lt;&gt;, &lt;, &gt;, &lt;=,
    /// &gt;=, LIKE), IN with a list or a sub-query (IN (SELECT c FROM t WHERE ...)), IS [NOT] NULL, NOT, AND, OR,
    /// parentheses and UPPER(...). A quoted value compared with a number or a date column is read as a number or a date.
    /// </summary>
    internal class WhereClause
    {
        private readonly List<string> m_tokens;
        private readonly GdbWorkspace m_ws;
        private int m_pos;

        private WhereClause(string text, GdbWorkspace ws)
        {
            m_ws = ws;
            m_tokens = Regex.Matches(text, @"'(?:[^']|'')*'|-?\d+(?:\.\d+)?|<=|>=|<>|!=|[=<>(),]|[A-Za-z_][\w.]*|\S")
                .Cast<Match>().Select(m => m.Value).ToList();
        }

        public static Func<GdbRow, bool> Parse(string text, GdbWorkspace ws)
        {
            if (string.IsNullOrWhiteSpace(text)) return r => true;
            WhereClause w = new WhereClause(text, ws);
            Func<GdbRow, bool> f = w.Or();
            if (w.m_pos != w.m_tokens.Count) throw w.Error();
            return f;
        }

        private COMException Error() { return new COMException("An invalid SQL statement was used near '" + string.Join(" ", m_tokens.Skip(m_pos)) + "'", unchecked((int)0x80041504)); }
        private string Peek => m_pos < m_tokens.Count ? m_tokens[m_pos] : "";
        private bool Accept(string token)
        {
            if (!Peek.Equals(token, StringComparison.OrdinalIgnoreCase)) return false;
            m_pos++;
            return true;
        }
        private void Expect(string token) { if (!Accept(token)) throw Error(); }

        private Func<GdbRow, bool> Or()
        {
            Func<GdbRow, bool> left = And();
            while (Accept("OR")) { Func<GdbRow, bool> a = left, b = And(); left = r => a(r) || b(r); }
            return left;
        }
        private Func<GdbRow, bool> And()
        {
            Func<GdbRow, bool> left = Not();
            while (Accept("AND")) { Func<GdbRow, bool> a = left, b = Not(); left = r => a(r) && b(r); }
            return left;
        }
        private Func<GdbRow, bool> Not()
        {
            if (Accept("NOT")) { Func<GdbRow, bool> x = Not(); return r => !x(r); }
            if (Accept("(")) { Func<GdbRow, bool> x = Or(); Expect(")"); return x; }
            Func<GdbRow, object> left = Operand();
            if (Accept("IS"))
            {
                bool not = Accept("NOT");
                Expect("NULL");
                return r => (left(r) is DBNull) != not;
            }
            bool negate = Accept("NOT");
            if (Accept("IN"))
            {
                Expect("(");
                Func<GdbRow, IEnumerable<object>> set;
                if (Accept("SELECT"))
                {
                    string column = m_tokens[m_pos++];
                    Expect("FROM");
                    GdbTable table = (GdbTable)m_ws.OpenTable(m_tokens[m_pos++]);
                    Func<GdbRow, bool> where = Accept("WHERE") ? Or() : r => true;
                    Lazy<List<object>> values = new Lazy<List<object>>(() => table.Rows.Where(where).Select(r => r.Value(column)).ToList());
                    set = r => values.Value;
                }
                else
                {
                    List<Func<GdbRow, object>> list = new List<Func<GdbRow, object>> { Operand() };
                    while (Accept(",")) list.Add(Operand());
                    set = r => list.Select(o => o(r));
                }
                Expect(")");
                return r => set(r).Any(v => Compare(left(r), v) == 0) != negate;
            }
            if (negate) throw Error();
            string op = m_tokens[m_pos++];
            Func<GdbRow, object> right = Operand();
            switch (op)
            {
                case "=": return r => Compare(left(r), right(r)) == 0;
                case "<>": case "!=": return r => (Compare(left(r), right(r)) ?? 0) != 0;
                case "<": return r => Compare(left(r), right(r)) < 0;
                case ">": return r => Compare(left(r), right(r)) > 0;
                case "<=": return r => Compare(left(r), right(r)) <= 0;
                case ">=": return r => Compare(left(r), right(r)) >= 0;
                case "LIKE": return r => left(r) is string s && right(r) is string p && Regex.IsMatch(s, "^" + Regex.Escape(p).Replace("%", ".*").Replace("_", ".") + "$", RegexOptions.Singleline);
                default: m_pos--; throw Error();
            }
        }

        private Func<GdbRow, object> Operand()
        {
            string t = m_tokens[m_pos++];
            if (t.StartsWith("'")) { string s = t.Substring(1, t.Length - 2).Replace("''", "'"); return r => s; }
            if (char.IsDigit(t[0]) || t[0] == '-') { double d = double.Parse(t, CultureInfo.InvariantCulture); return r => d; }
            if (t.Equals("NULL", StringComparison.OrdinalIgnoreCase)) return r => DBNull.Value;
            if (t.Equals("UPPER", StringComparison.OrdinalIgnoreCase) && Accept("("))
            {
                Func<GdbRow, object> x = Operand();
                Expect(")");
                return r => x(r) is string s ? s.ToUpperInvariant() : x(r);
            }
            if (!char.IsLetter(t[0]) && t[0] != '_' || Peek == "(") { m_pos--; throw Error(); }
            return r => r.Value(t);
        }

        /// <summary>Null when either side is NULL (the comparison is then neither true nor false).</summary>
        private static int? Compare(object a, object b)
        {
            if (a is DBNull || b is DBNull) return null;
            if (a is DateTime || b is DateTime)
                return ToDate(a).CompareTo(ToDate(b));
            if (a is string sa && b is string sb) return string.CompareOrdinal(sa, sb);
            return Convert.ToDouble(a, CultureInfo.InvariantCulture).CompareTo(Convert.ToDouble(b, CultureInfo.InvariantCulture));
        }
        private static DateTime ToDate(object v) { return v is DateTime d ? d : DateTime.Parse((string)v, CultureInfo.InvariantCulture); }
    }
    public interface IDataStatistics { string Field { set; } Geodatabase.ICursor Cursor { set; } System.Collections.IEnumerator UniqueValues { get; } int UniqueValueCount { get; } }
    /// <summary>The distinct values of a field over a cursor, sorted.</summary>
    public class DataStatisticsClass : IDataStatistics
    {
        private string m_field;
        private ICursor m_cursor;
        private List<object> m_values;
        public string Field { set { m_field = value; m_values = null; } }
        public ICursor Cursor { set { m_cursor = value; m_values = null; } }
        private List<object> Values
        {
            get
            {
                if (m_values == null)
                {
                    SortedSet<object> set = new SortedSet<object>(Comparer<object>.Create((a, b) => string.CompareOrdinal(a?.ToString(), b?.ToString())));
                    int i = m_cursor.FindField(m_field);
                    for (IRow r = m_cursor.NextRow(); r != null; r = m_cursor.NextRow())
                        if (r.get_Value(i) != null && r.get_Value(i) != System.DBNull.Value) set.Add(r.get_Value(i));
                    m_values = set.ToList();
                }
                return m_values;
            }
        }
        public System.Collections.IEnumerator UniqueValues => Values.GetEnumerator();
        public int UniqueValueCount => Values.Count;
    }
    public interface IEnumDataset { Geodatabase.IDataset Next(); void Reset(); }
    public interface IFeatureWorkspaceManage2 { bool IsRegisteredAsVersioned(esriSystem.IName poiName); }
    public interface IQueryDef2 { string SubFields { get; set; } string Tables { set; } string PrefixClause { set; } Geodatabase.ICursor Evaluate(); string WhereClause { set; } }
    public interface ISQLSyntax { void ParseTableName(string name, out string owner, out string db, out string table); }
    public interface IVersionedWorkspace { Geodatabase.IEnumVersionInfo Versions { get; } Geodatabase.IVersion FindVersion(string m_strSelectedVersion); }
    public interface IVersionInfo { IVersionInfo Parent { get; } string VersionName { get; } esriVersionAccess Access { get; } }
    public interface IEnumVersionInfo { void Reset(); Geodatabase.IVersionInfo Next(); }
    public interface IWorkspaceDomains { Geodatabase.IDomain get_DomainByName(object p0); }


    public interface IEnumSubtype { string Next(out int SubtypeCode); void Reset(); }
    public interface IXYEvent2FieldsProperties { string XFieldName { get; set; } string YFieldName { get; set; } string ZFieldName { get; set; } }
    public interface IXYEventSourceName { IXYEvent2FieldsProperties EventProperties { get; set; } ISpatialReference SpatialReference { get; set; } esriSystem.IName EventTableName { get; set; } }
    public interface IXYEventSource { }
    public class XYEvent2FieldsPropertiesClass : IXYEvent2FieldsProperties
    {
        public string XFieldName { get; set; }
        public string YFieldName { get; set; }
        public string ZFieldName { get; set; }
    }
    /// <summary>Names an XY event source: the table, its X and Y fields, and the spatial reference of the points.</summary>
    public class XYEventSourceNameClass : IXYEventSourceName, esriSystem.IName
    {
        public IXYEvent2FieldsProperties EventProperties { get; set; }
        public ISpatialReference SpatialReference { get; set; }
        public esriSystem.IName EventTableName { get; set; }
        public string NameString => EventTableName?.NameString;
        public object Open() { return new XYEventSource(this); }
    }
    /// <summary>A point feature class over a table: each row is a feature at the row's X and Y.</summary>
    internal class XYEventSource : IXYEventSource, IFeatureClass
    {
        internal readonly XYEventSourceNameClass Source;
        internal readonly ITable Table;
        public XYEventSource(XYEventSourceNameClass name) { Source = name; Table = (ITable)name.EventTableName.Open(); }
        public string AliasName => ((IDataset)Table).Name;
        public string OIDFieldName => Table.OIDFieldName;
        public IFields Fields => Table.Fields;
        public int FindField(string Name) { return Table.FindField(Name); }
        public string ShapeFieldName => "SHAPE";
        public esriGeometryType ShapeType => esriGeometryType.esriGeometryPoint;
        public esriFeatureType FeatureType => esriFeatureType.esriFTSimple;
        public object Extension => null;
        public IField AreaField => null;
        public IField LengthField => null;
        public IFeatureCursor Search(IQueryFilter filter, bool Recycling) { return new XYEventCursor(this, Table.Search(filter, Recycling)); }
    }
    internal class XYEventCursor : IFeatureCursor
    {
        private readonly XYEventSource m_source;
        private readonly ICursor m_rows;
        public XYEventCursor(XYEventSource source, ICursor rows) { m_source = source; m_rows = rows; }
        public IFeature NextFeature()
        {
            IRow row = m_rows.NextRow();
            if (row == null) return null;
            Func<string, double> value = f => Convert.ToDouble(row.get_Value(row.Fields.FindField(f)), CultureInfo.InvariantCulture);
            IXYEvent2FieldsProperties p = m_source.Source.EventProperties;
            return new XYEventFeature(row, new PointClass { X = value(p.XFieldName), Y = value(p.YFieldName), SpatialReference = m_source.Source.SpatialReference });
        }
    }
    internal class XYEventFeature : IFeature
    {
        private readonly IRow m_row;
        public XYEventFeature(IRow row, IGeometry shape) { m_row = row; Shape = shape; }
        public IGeometry Shape { get; set; }
        public IGeometry ShapeCopy => (IGeometry)((esriSystem.IClone)Shape).Clone();
        public object get_Value(int Index) { return m_row.get_Value(Index); }
        public void set_Value(int Index, object Value) { m_row.set_Value(Index, Value); }
        public void Store() { m_row.Store(); }
        public int OID => m_row.OID;
        public bool HasOID => m_row.HasOID;
        public IFields Fields => m_row.Fields;
        public ITable Table => m_row.Table;
    }
}
