// Stand-in for the workflow core (ESRI.ArcGIS.JTX): jobs, job types, job queries and their containers, step types,
// attachments, tokens and notifications, kept in tables of the database's data file (JTX_JOBS, JTX_JOB_TYPES,
// JTX_JOB_QUERIES, JTX_QUERY_CONTAINERS, JTX_STEP_TYPES, JTX_JOB_ATTACHMENTS, JTX_HISTORY, JTX_NOTIFICATIONS,
// JTX_AUX_PROPS): one element per row, whose attributes are the columns. Queries are worked out by the
// geodatabase stand-in's where clauses over those tables.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Security;
using System.Text;
using System.Xml.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.JTX
{
    /// <summary>A table of the data file: its rows and the next free value of its id column.</summary>
    internal static class JTXTables
    {
        public static XElement Table(JTXDataStore store, string name)
        {
            XElement t = store.Document.Root.Element(name);
            if (t == null)
                store.Document.Root.Add(t = new XElement(name));
            return t;
        }

        public static IEnumerable<XElement> Rows(JTXDataStore store, string name) { return Table(store, name).Elements(); }

        public static XElement Find(JTXDataStore store, string name, string column, object value)
        {
            return Rows(store, name).FirstOrDefault(r => string.Equals((string)r.Attribute(column), Convert.ToString(value, CultureInfo.InvariantCulture), StringComparison.OrdinalIgnoreCase));
        }

        public static XElement NewRow(JTXDataStore store, string name, string idColumn)
        {
            int id = Rows(store, name).Select(r => (int?)r.Attribute(idColumn) ?? 0).DefaultIfEmpty(0).Max() + 1;
            XElement row = new XElement("Row", new XAttribute(idColumn, id));
            Table(store, name).Add(row);
            return row;
        }

        /// <summary>The database's "no date": what a date column gives when its row holds none, and writes as none.</summary>
        public static readonly DateTime NoDate = new DateTime(9999, 12, 31);

        public static string Date(DateTime d) { return d == DateTime.MinValue || d == NoDate ? null : d.ToString("s", CultureInfo.InvariantCulture); }

        public static DateTime Date(XElement row, string column) { return ParseDate((string)row.Attribute(column)); }

        public static DateTime ParseDate(string text)
        {
            DateTime d;
            return DateTime.TryParse(text, CultureInfo.InvariantCulture, DateTimeStyles.None, out d) ? d : NoDate;
        }
    }

    /// <summary>A row read and written through its column attributes.</summary>
    internal class JTXRow
    {
        protected readonly JTXDataStore Data;
        internal readonly XElement Row;
        /// <summary>The values set on a job or an extended property record (null: emptied), kept until its Store() writes them.</summary>
        private readonly Dictionary<string, string> m_kept = new Dictionary<string, string>();
        public JTXRow(JTXDataStore store, XElement row) { Data = store; Row = row; }
        protected string Get(string column) { return m_kept.TryGetValue(column, out string v) ? v : (string)Row.Attribute(column); }
        protected int GetInt(string column) { return Get(column) == null ? 0 : System.Xml.XmlConvert.ToInt32(Get(column)); }
        protected DateTime GetDate(string column) { return JTXTables.ParseDate(Get(column)); }
        protected void Set(string column, object value) { m_kept.Remove(column); Row.SetAttributeValue(column, value is DateTime d ? JTXTables.Date(d) : value); }
        protected void Keep(string column, object value) { m_kept[column] = value is DateTime d ? JTXTables.Date(d) : value == null ? null : new XAttribute(column, value).Value; }
        protected void StoreKept() { foreach (KeyValuePair<string, string> v in m_kept) Row.SetAttributeValue(v.Key, v.Value); m_kept.Clear(); }
    }

    internal class JTXSet<T> : List<T>
    {
        private int m_next;
        public JTXSet(IEnumerable<T> items) : base(items) { }
        public void Reset() { m_next = 0; }
        public T Next() { return m_next < Count ? this[m_next++] : default(T); }
    }
    internal class JTXJobSet : JTXSet<IJTXJob>, IJTXJobSet { public JTXJobSet(IEnumerable<IJTXJob> i) : base(i) { } }
    internal class JTXAttachmentSet : JTXSet<IJTXAttachment>, IJTXAttachmentSet { public JTXAttachmentSet(IEnumerable<IJTXAttachment> i) : base(i) { } }
    internal class JTXJobQuerySet : JTXSet<IJTXJobQuery>, IJTXJobQuerySet { public JTXJobQuerySet(IEnumerable<IJTXJobQuery> i) : base(i) { } }
    internal class JTXJobQueryContainerSet : JTXSet<IJTXJobQueryContainer>, IJTXJobQueryContainerSet { public JTXJobQueryContainerSet(IEnumerable<IJTXJobQueryContainer> i) : base(i) { } }
    internal class JTXTableRelationshipSet : JTXSet<IJTXTableRelationship>, IJTXTableRelationshipSet { public JTXTableRelationshipSet(IEnumerable<IJTXTableRelationship> i) : base(i) { } }
    internal class JTXTokenParserSet : JTXSet<IJTXTokenParser2>, IJTXTokenParserSet { public JTXTokenParserSet(IEnumerable<IJTXTokenParser2> i) : base(i) { } }
    internal class JTXDataWorkspaceNameSet : JTXSet<IJTXDataWorkspaceName>, IJTXDataWorkspaceNameSet { public JTXDataWorkspaceNameSet(IEnumerable<IJTXDataWorkspaceName> i) : base(i) { } }

    public partial class JTXDatabase : IJTXDatabase4, IJTXDatabaseShutdown
    {
        public IJTXQuery CreateQuery() { return new JTXQuery(Store); }
        public IWorkspace DataWorkspace => DataWorkspaceCount > 0 ? GetDataWorkspace(get_DataWorkspace(0).DatabaseID, "") : null;
        public bool SupportsMultipleDatabases => true;
        public string RepositoryName => Alias;
        /// <summary>
        /// The filter argument is ignored in this stub, which lists every data workspace.
        /// </summary>
        public IJTXDataWorkspaceNameSet GetDataWorkspaceNames(IPropertySet filter)
        {
            return new JTXDataWorkspaceNameSet(Enumerable.Range(0, DataWorkspaceCount).Select(i => GetDataWorkspaceName(get_DataWorkspace(i).DatabaseID)));
        }
        public IJTXDataWorkspaceName GetDataWorkspaceName(string databaseID)
        {
            XElement row = Store.Find("DataWorkspaces", "id", databaseID);
            return row == null ? null : new JTXDataWorkspaceName { DatabaseID = databaseID, Name = (string)row.Attribute("name") };
        }
        public void Shutdown() { }
    }

    internal class JTXDataWorkspaceName : IJTXDataWorkspaceName
    {
        public string DatabaseID { get; set; }
        public string Name { get; set; }
        public string Version { get; set; }
    }

    internal partial class JTXConfiguration : IJTXAuxPropertiesConfig
    {
        public IJTXJobQueryContainer GetPublicQueryContainer() { return RootContainer(""); }
        public IJTXJobQueryContainer GetUserQueryContainer(string userName) { return RootContainer(userName); }

        /// <summary>The top container of the public queries (no owner) or of a user's queries; created when missing.</summary>
        private IJTXJobQueryContainer RootContainer(string owner)
        {
            XElement row = JTXTables.Rows(m_store, "JTX_QUERY_CONTAINERS").FirstOrDefault(r => (string)r.Attribute("PARENT_ID") == null
                && string.Equals((string)r.Attribute("OWNER") ?? "", owner, StringComparison.OrdinalIgnoreCase));
            if (row == null)
            {
                row = JTXTables.NewRow(m_store, "JTX_QUERY_CONTAINERS", "CONTAINER_ID");
                row.SetAttributeValue("OWNER", owner);
            }
            return new JTXJobQueryContainer(m_store, row);
        }

        public IJTXStatus GetStatusByID(int statusID)
        {
            XElement row = m_store.Find("Statuses", "id", statusID.ToString(CultureInfo.InvariantCulture));
            return row == null ? null : new JTXStatus(m_store, row);
        }

        /// <summary>The base map is drawn by the map control, which is not here.</summary>
        public Carto.IMap BaseMap => null;

        public IJTXTableRelationshipSet TableRelationships => new JTXTableRelationshipSet(JTXTables.Rows(m_store, "JTX_AUX_PROPS").Select(r => (IJTXTableRelationship)new JTXTableRelationship(m_store, r)));

        public IJTXStepTypeEdit CreateStepType() { return new JTXStepType(m_store, JTXTables.NewRow(m_store, "JTX_STEP_TYPES", "STEP_TYPE_ID")); }

        public IJTXStepType GetStepType(int id)
        {
            XElement row = JTXTables.Find(m_store, "JTX_STEP_TYPES", "STEP_TYPE_ID", id);
            return row == null ? null : new JTXStepType(m_store, row);
        }

        public IJTXJobType GetJobTypeByID(int id)
        {
            XElement row = JTXTables.Find(m_store, "JTX_JOB_TYPES", "JOB_TYPE_ID", id);
            return row == null ? null : new JTXJobType(m_store, row);
        }

    }

    /// <summary>A table relationship is an extended property table of JTX_AUX_PROPS; its link field is the table's FOREIGN_KEY.</summary>
    internal partial class JTXTableRelationship : JTXAuxContainerConfig, IJTXTableRelationship
    {
        public JTXTableRelationship(JTXDataStore s, XElement r) : base(s, r) { }
        public string LinkField => ForeignKeyField;
    }

    internal partial class JTXJobManager : IJTXJobManager
    {
        private readonly JTXDatabase m_db;
        public JTXJobManager(JTXDatabase db) { m_db = db; }

        public IJTXJob GetJob(int jobID)
        {
            XElement row = JTXTables.Find(m_db.Store, "JTX_JOBS", "JOB_ID", jobID);
            if (row == null)
                throw new ArgumentException("No job with ID " + jobID);
            return new JTXJob(m_db, row);
        }

        public IJTXJobSet GetJobs(ref int[] jobIDs) { return GetJobs(jobIDs); }
        public IJTXJobSet GetJobs(int[] jobIDs) { return new JTXJobSet(jobIDs.Select(GetJob)); }

        /// <summary>
        /// Copies of the job's row, created by the user running the program, each with a copy of the job's workflow and of
        /// its one-to-one extended property records.
        /// </summary>
        public IJTXJobSet CloneJob(IJTXJob2 job, int copies, bool autoCommitWorkflow)
        {
            XElement source = ((JTXJob)job).Row;
            // Read before the row is copied: its first read gives the job its own copy of its job type's workflow.
            JTXWorkflowModel workflow = ((JTXJob)job).WorkflowModel;
            List<IJTXJob> clones = new List<IJTXJob>();
            for (int i = 0; i < copies; i++)
            {
                XElement row = JTXTables.NewRow(m_db.Store, "JTX_JOBS", "JOB_ID");
                foreach (XAttribute a in source.Attributes().Where(a => a.Name != "JOB_ID"))
                    row.SetAttributeValue(a.Name, a.Value);
                row.SetAttributeValue("CREATED_DATE", JTXTables.Date(DateTime.Now));
                row.SetAttributeValue("CREATED_BY", Environment.UserName);
                JTXJob clone = new JTXJob(m_db, row);
                clone.WorkflowModel.CopyFrom(workflow);
                foreach (JTXAuxRecordContainer records in ((JTXJob)job).OneToOneContainers)
                    records.CopyTo(clone.ID);
                clones.Add(clone);
            }
            return new JTXJobSet(clones);
        }
    }

    /// <summary>A job: a row of JTX_JOBS.</summary>
    internal partial class JTXJob : JTXRow, IJTXJob7
    {
        private readonly JTXDatabase m_db;
        public JTXJob(JTXDatabase db, XElement row) : base(db.Store, row) { m_db = db; }

        public int ID => GetInt("JOB_ID");
        public string Name { get { return Get("JOB_NAME"); } set { Keep("JOB_NAME", value); } }
        public IJTXJobType JobType => ((JTXConfiguration)m_db.ConfigurationManager).GetJobTypeByID(GetInt("JOB_TYPE_ID"));
        public jtxAssignmentType AssignedType
        {
            get { return (jtxAssignmentType)GetInt("ASSIGNED_TYPE"); }
            set { Keep("ASSIGNED_TYPE", (int)value); }
        }
        public string AssignedTo { get { return Get("ASSIGNED_TO") ?? ""; } set { Keep("ASSIGNED_TO", value); } }
        public string Description { get { return Get("DESCRIPTION") ?? ""; } set { Keep("DESCRIPTION", value); } }
        public string OwnedBy { get { return Get("OWNED_BY") ?? ""; } set { Keep("OWNED_BY", value); } }
        public string CreatedBy => Get("CREATED_BY") ?? "";
        public DateTime CreatedDate => JTXTables.Date(Row, "CREATED_DATE");
        public int ParentJob { get { return GetInt("PARENT_JOB"); } set { Keep("PARENT_JOB", value); } }
        public string VersionName { get { return Get("VERSION") ?? ""; } set { Keep("VERSION", value); } }
        public string ParentVersion { get { return Get("PARENT_VERSION") ?? ""; } set { Keep("PARENT_VERSION", value); } }
        public DateTime StartDate { get { return GetDate("START_DATE"); } set { Keep("START_DATE", value); } }
        public DateTime DueDate { get { return GetDate("DUE_DATE"); } set { Keep("DUE_DATE", value); } }
        public DateTime StartedDate => JTXTables.Date(Row, "STARTED_DATE");
        public DateTime EndDate => JTXTables.Date(Row, "END_DATE");
        public IJTXPriority Priority
        {
            get { XElement p = Data.Find("Priorities", "value", Get("PRIORITY") ?? "0"); return p == null ? null : new JTXPriority(Data, p); }
            set { Keep("PRIORITY", value?.Value); }
        }
        public IJTXStatus Status
        {
            get { return ((JTXConfiguration)m_db.ConfigurationManager).GetStatusByID(GetInt("STATUS")); }
            set { Keep("STATUS", value?.ID); }
        }
        public jtxJobStage Stage => (jtxJobStage)GetInt("STAGE");
        public int[] ChildJobs => JTXTables.Rows(Data, "JTX_JOBS").Where(r => (int?)r.Attribute("PARENT_JOB") == ID).Select(r => (int)r.Attribute("JOB_ID")).ToArray();
        public double PercentageComplete => (double?)Row.Attribute("PERCENT_COMPLETE") ?? 0;
        public string UnavailableBy => Get("UNAVAILABLE_BY") ?? "";
        /// <summary>The job's area (a row of JTX_JOBS_AOI) or point (JTX_JOBS_POI) of interest, its shape in column SHAPE.</summary>
        public IGeometry LOIExtent
        {
            get
            {
                XElement row = new[] { "JTX_JOBS_AOI", "JTX_JOBS_POI" }.Select(t => JTXTables.Find(Data, t, "JOB_ID", ID)).FirstOrDefault(r => r != null);
                return row == null ? null : GeometryText.Parse((string)row.Attribute("SHAPE"), null);
            }
            set
            {
                foreach (string t in new[] { "JTX_JOBS_AOI", "JTX_JOBS_POI" })
                    JTXTables.Find(Data, t, "JOB_ID", ID)?.Remove();
                if (value == null || value.IsEmpty) return;
                XElement row = JTXTables.NewRow(Data, value is IPoint ? "JTX_JOBS_POI" : "JTX_JOBS_AOI", "OBJECTID");
                row.SetAttributeValue("JOB_ID", ID);
                row.SetAttributeValue("SHAPE", GeometryText.Write(value));
            }
        }
        public IJTXDataWorkspaceName ActiveDatabase => Get("DATA_WORKSPACE_ID") == null ? null : m_db.GetDataWorkspaceName(Get("DATA_WORKSPACE_ID"));
        public void SetActiveDatabase(string databaseID) { Keep("DATA_WORKSPACE_ID", databaseID); }

        /// <summary>
        /// This stub ignores bUseHolds; the public method's flag decides whether time spent on hold
        /// counts. Here the result is only the whole days from today to the due date, never below
        /// 0, and 0 when there is no due date.
        /// </summary>
        public int GetPendingDays(bool bUseHolds)
        {
            return DueDate == JTXTables.NoDate ? 0 : Math.Max(0, (int)(DueDate.Date - DateTime.Today).TotalDays);
        }

        /// <summary>The job's version is one of the versions of its data workspace.</summary>
        public bool VersionExists()
        {
            return VersionName != "" && ActiveDatabase != null && ((GdbWorkspace)m_db.GetDataWorkspace(Get("DATA_WORKSPACE_ID"), "")).Version(VersionName) != null;
        }

        /// <summary>
        /// Creates the job's version in its data workspace, owned by the user and named as the job's version without its
        /// owner, under the job's parent version (else its job type's default parent version, else DEFAULT); the job
        /// keeps the full names of both.
        /// </summary>
        public IVersion CreateVersion(esriVersionAccess access)
        {
            GdbWorkspace workspace = (GdbWorkspace)m_db.GetDataWorkspace(Get("DATA_WORKSPACE_ID"), "");
            IVersion parent = workspace.FindVersion(new[] { ParentVersion, JobType?.DefaultParentVersionName, "DEFAULT" }.First(n => !string.IsNullOrEmpty(n)));
            IVersion version = workspace.CreateVersion(Environment.UserName + "." + VersionName.Substring(VersionName.LastIndexOf('.') + 1), access, parent);
            Set("VERSION", version.VersionName);
            Set("PARENT_VERSION", parent.VersionName);
            return version;
        }
        /// <summary>
        /// Unlike the public job class, which writes the job's map document to the named file, this
        /// stub always throws NotSupportedException.
        /// </summary>
        public void RetrieveJobMXD(string fileName) { throw new NotSupportedException("Job maps need the map document library"); }

        public IJTXAttachmentSet Attachments => new JTXAttachmentSet(JTXTables.Rows(Data, "JTX_JOB_ATTACHMENTS")
            .Where(r => (int?)r.Attribute("JOB_ID") == ID).Select(r => (IJTXAttachment)new JTXAttachment(Data, r)));

        public int AddAttachment(string fileName, jtxFileStorageType storageType, string description)
        {
            XElement row = JTXTables.NewRow(Data, "JTX_JOB_ATTACHMENTS", "ATTACHMENT_ID");
            row.SetAttributeValue("JOB_ID", ID);
            row.SetAttributeValue("LINK", fileName);
            row.SetAttributeValue("STORAGE_TYPE", (int)storageType);
            row.SetAttributeValue("DESCRIPTION", description);
            if (storageType == jtxFileStorageType.jtxStoreInDB && File.Exists(fileName))
                row.SetAttributeValue("DATA", Convert.ToBase64String(File.ReadAllBytes(fileName)));
            return (int)row.Attribute("ATTACHMENT_ID");
        }

        public void AddAttachmentWithData(string fileName, IMemoryBlobStream data, string fileType, out int attachmentID)
        {
            attachmentID = AddAttachment(fileName, jtxFileStorageType.jtxStoreInDB, "");
            string temp = Path.GetTempFileName();
            data.SaveToFile(temp);
            JTXTables.Find(Data, "JTX_JOB_ATTACHMENTS", "ATTACHMENT_ID", attachmentID).SetAttributeValue("DATA", Convert.ToBase64String(File.ReadAllBytes(temp)));
            File.Delete(temp);
        }

        public void DeleteAttachment(int attachmentID)
        {
            JTXTables.Find(Data, "JTX_JOB_ATTACHMENTS", "ATTACHMENT_ID", attachmentID)?.Remove();
        }

        /// <summary>Adds a row to JTX_HISTORY with the activity type's message, its tokens replaced (first those that the overrides name).</summary>
        public void LogJobAction(IJTXActivityType activityType, IPropertySet overrides, string comment)
        {
            string message = activityType.Message ?? "";
            object names = new object[0], values = null;
            overrides?.GetAllProperties(out names, out values);
            object[] n = (object[])names, v = (object[])values;
            for (int i = 0; i < n.Length; i++)
                message = message.Replace((string)n[i], Convert.ToString(v[i]));
            XElement row = JTXTables.NewRow(Data, "JTX_HISTORY", "HISTORY_ID");
            row.SetAttributeValue("JOB_ID", ID);
            row.SetAttributeValue("ACTIVITY_TYPE_ID", activityType.ID);
            row.SetAttributeValue("MESSAGE", new JTXTokenManagerClass { Database = m_db, Job = this, SourceText = message }.Parse());
            row.SetAttributeValue("COMMENTS", comment);
            row.SetAttributeValue("CREATED_DATE", JTXTables.Date(DateTime.Now));
        }

        public void Store() { StoreKept(); }
    }

    internal class JTXAttachment : JTXRow, IJTXAttachment2
    {
        public JTXAttachment(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("ATTACHMENT_ID");
        public string FileName => Path.GetFileName(Get("LINK") ?? "");
        public string Folder => Get("LINK") ?? "";
        public string Type => Path.GetExtension(Get("LINK") ?? "");
        public jtxFileStorageType StoreType => (jtxFileStorageType)GetInt("STORAGE_TYPE");
        public void Extract(string fileName) { File.WriteAllBytes(fileName, Convert.FromBase64String(Get("DATA") ?? "")); }
        IMemoryBlobStream IJTXAttachment2.Extract()
        {
            string temp = Path.GetTempFileName();
            Extract(temp);
            IMemoryBlobStream stream = new MemoryBlobStreamObject();
            stream.LoadFromFile(temp);
            File.Delete(temp);
            return stream;
        }
    }

    /// <summary>A job type: a row of JTX_JOB_TYPES.</summary>
    internal partial class JTXJobType : JTXRow, IJTXJobType3, IJTXJobTypeAuxProperties, IJTXJobTypeShutdown
    {
        public JTXJobType(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("JOB_TYPE_ID");
        public string Name => Get("JOB_TYPE_NAME");
        public string Category => Get("CATEGORY") ?? "";
        public bool CanDataWorkspaceChange => (bool?)Row.Attribute("CAN_CHANGE_DATA_WORKSPACE") ?? true;
        public string DefaultDescription => Get("DEFAULT_DESCRIPTION") ?? "";
        public string DefaultParentVersionName => Get("DEFAULT_PARENT_VERSION") ?? "";
        public IJTXPriority DefaultPriority { get { XElement p = Data.Find("Priorities", "value", Get("DEFAULT_PRIORITY") ?? "0"); return p == null ? null : new JTXPriority(Data, p); } }
        public DateTime DefaultStartDate => JTXTables.Date(Row, "DEFAULT_START_DATE");
        public DateTime DefaultDueDate => JTXTables.Date(Row, "DEFAULT_DUE_DATE");
        public double DefaultJobDuration => (double?)Row.Attribute("DEFAULT_DURATION") ?? 0;
        public string GetProperty(string name) { return Get(name); }
        public void ShutdownAOIBaseMap() { }
    }

    /// <summary>
    /// A query over the database's tables: its where clause is worked out on the first of its tables, and the
    /// result is the job list XML: /RS/COLUMNS/COLUMN (the field descriptions) and /RS/ROW/VALUE (the fields).
    /// </summary>
    internal class JTXQuery : IJTXQuery, IJTXQueryClauses, IJTXQueryTokenSettings
    {
        protected readonly JTXDataStore m_store;
        public JTXQuery(JTXDataStore store) { m_store = store; }
        public virtual string Tables { get; set; } = "JTX_JOBS";
        public virtual string FieldNames { get; set; } = "";
        public virtual string FieldDescriptions { get; set; } = "";
        public virtual string WhereClause { get; set; } = "";
        public virtual string OrderBy { get; set; } = "";
        public virtual string SysWhereClause { get; set; } = "";
        public virtual string UserWhereClause { get { return WhereClause; } set { WhereClause = value; } }
        /// <summary>Whether the where clause's tokens ([SYS:CUR_USER], ...) are replaced before it is worked out (so unless turned off).</summary>
        public bool TokenParse { get; set; } = true;

        public string EvaluateXML()
        {
            string table = (Tables ?? "JTX_JOBS").Split(',')[0].Trim();
            string where = string.Join(" AND ", new[] { SysWhereClause, WhereClause }.Where(w => !string.IsNullOrWhiteSpace(w)).Select(w => "(" + w + ")"));
            if (TokenParse)
                where = new JTXTokenManagerClass { SourceText = where }.Parse();
            ITable t = new GdbWorkspace(m_store.Document.Root).OpenTable(table);
            ICursor cursor = t.Search(new QueryFilterClass { WhereClause = where }, false);
            string[] fields = (FieldNames ?? "").Split(',').Select(f => f.Trim()).Where(f => f.Length > 0).Select(f => f.Substring(f.LastIndexOf('.') + 1)).ToArray();
            string[] names = (FieldDescriptions ?? "").Split(',').Select(f => f.Trim()).ToArray();
            int[] index = fields.Select(f => cursor.FindField(f)).ToArray();
            List<object[]> rows = new List<object[]>();
            for (IRow r = cursor.NextRow(); r != null; r = cursor.NextRow())
                rows.Add(index.Select(i => i < 0 ? "" : r.get_Value(i)).ToArray());
            if (!string.IsNullOrWhiteSpace(OrderBy))
            {
                string[] o = OrderBy.Trim().Split(' ');
                int k = System.Array.FindIndex(fields, f => f.Equals(o[0].Substring(o[0].LastIndexOf('.') + 1), StringComparison.OrdinalIgnoreCase));
                if (k >= 0)
                {
                    rows = rows.OrderBy(r => r[k] as string, StringComparer.OrdinalIgnoreCase).ThenBy(r => r[k] is string ? null : r[k] as IComparable).ToList();
                    if (o.Length > 1 && o[1].Equals("DESC", StringComparison.OrdinalIgnoreCase))
                        rows.Reverse();
                }
            }
            StringBuilder xml = new StringBuilder("<RS><COLUMNS>");
            for (int i = 0; i < fields.Length; i++)
                xml.Append("<COLUMN esriFieldType=\"").Append(index[i] < 0 ? 4 : (int)cursor.Fields.get_Field(index[i]).Type).Append("\">")
                   .Append(SecurityElement.Escape(i < names.Length && names[i].Length > 0 ? names[i] : fields[i])).Append("</COLUMN>");
            xml.Append("</COLUMNS>");
            foreach (object[] r in rows)
                xml.Append("<ROW>").Append(string.Concat(r.Select(v => "<VALUE>" + SecurityElement.Escape(Convert.ToString(v, CultureInfo.InvariantCulture)) + "</VALUE>"))).Append("</ROW>");
            return xml.Append("</RS>").ToString();
        }
    }

    /// <summary>A stored job query: a row of JTX_JOB_QUERIES.</summary>
    internal class JTXJobQuery : JTXQuery, IJTXJobQuery2, IJTXJobQueryConfig2
    {
        internal readonly XElement Row;
        public JTXJobQuery(JTXDataStore store, XElement row) : base(store) { Row = row; }
        private string Get(string c) { return (string)Row.Attribute(c) ?? ""; }
        public int ID => (int)Row.Attribute("QUERY_ID");
        public string Name { get { return Get("QUERY_NAME"); } set { Row.SetAttributeValue("QUERY_NAME", value); } }
        public override string Tables { get { return Get("TABLES"); } set { Row.SetAttributeValue("TABLES", value); } }
        public override string FieldNames { get { return Get("FIELDS"); } set { Row.SetAttributeValue("FIELDS", value); } }
        public override string FieldDescriptions { get { return Get("FIELD_DESCRIPTIONS"); } set { Row.SetAttributeValue("FIELD_DESCRIPTIONS", value); } }
        public override string WhereClause { get { return Get("WHERE_CLAUSE"); } set { Row.SetAttributeValue("WHERE_CLAUSE", value); } }
        public override string SysWhereClause { get { return Get("SYS_WHERE_CLAUSE"); } set { Row.SetAttributeValue("SYS_WHERE_CLAUSE", value); } }
        public override string OrderBy { get { return Get("ORDER_BY"); } set { Row.SetAttributeValue("ORDER_BY", value); } }
        public jtxQueryEditMode QueryEditMode
        {
            get { return (jtxQueryEditMode)((int?)Row.Attribute("EDIT_MODE") ?? 0); }
            set { Row.SetAttributeValue("EDIT_MODE", (int)value); }
        }
        /// <summary>
        /// Every setter of this stub writes to the row at once, so Store has nothing left to write.
        /// The public class keeps changes until Store is called.
        /// </summary>
        public void Store() { }
    }

    /// <summary>A folder of job queries: a row of JTX_QUERY_CONTAINERS.</summary>
    internal partial class JTXJobQueryContainer : JTXRow, IJTXJobQueryContainer
    {
        public JTXJobQueryContainer(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("CONTAINER_ID");
        public string Name { get { return Get("CONTAINER_NAME") ?? ""; } set { Set("CONTAINER_NAME", value); } }
        public IJTXJobQueryContainer Parent
        {
            get { XElement p = JTXTables.Find(Data, "JTX_QUERY_CONTAINERS", "CONTAINER_ID", GetInt("PARENT_ID")); return Get("PARENT_ID") == null || p == null ? null : new JTXJobQueryContainer(Data, p); }
        }
        public IJTXJobQueryContainerSet SubContainers => new JTXJobQueryContainerSet(JTXTables.Rows(Data, "JTX_QUERY_CONTAINERS")
            .Where(r => (int?)r.Attribute("PARENT_ID") == ID).Select(r => (IJTXJobQueryContainer)new JTXJobQueryContainer(Data, r)));
        public IJTXJobQuerySet Queries => new JTXJobQuerySet(JTXTables.Rows(Data, "JTX_JOB_QUERIES")
            .Where(r => (int?)r.Attribute("CONTAINER_ID") == ID).Select(r => (IJTXJobQuery)new JTXJobQuery(Data, r)));

        public IJTXJobQueryContainer CreateSubContainer()
        {
            XElement row = JTXTables.NewRow(Data, "JTX_QUERY_CONTAINERS", "CONTAINER_ID");
            row.SetAttributeValue("PARENT_ID", ID);
            row.SetAttributeValue("OWNER", Get("OWNER"));
            return new JTXJobQueryContainer(Data, row);
        }

        public void DeleteSubContainer(IJTXJobQueryContainer container) { ((JTXJobQueryContainer)container).Row.Remove(); }

        public IJTXJobQuery CreateJobQuery()
        {
            XElement row = JTXTables.NewRow(Data, "JTX_JOB_QUERIES", "QUERY_ID");
            row.SetAttributeValue("CONTAINER_ID", ID);
            return new JTXJobQuery(Data, row);
        }

        public void DeleteJobQuery(IJTXJobQuery query) { ((JTXJobQuery)query).Row.Remove(); }
        /// <summary>
        /// As with the queries, Name and the sub-container calls change the rows at once in this
        /// stub, so Store does nothing.
        /// </summary>
        public void Store() { }
    }

    /// <summary>A step type: a row of JTX_STEP_TYPES; its arguments are kept one per line.</summary>
    internal class JTXStepType : JTXRow, IJTXStepTypeEdit2
    {
        public JTXStepType(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("STEP_TYPE_ID");
        public string Name { get { return Get("STEP_TYPE_NAME") ?? ""; } set { Set("STEP_TYPE_NAME", value); } }
        public string Description { get { return Get("DESCRIPTION") ?? ""; } set { Set("DESCRIPTION", value); } }
        public bool Visible { get { return (bool?)Row.Attribute("VISIBLE") ?? true; } set { Set("VISIBLE", value); } }
        public jtxExecutionType ExecutionType { get { return (jtxExecutionType)GetInt("EXECUTION_TYPE"); } set { Set("EXECUTION_TYPE", (int)value); } }
        public string ProgramCalled { get { return Get("PROGRAM") ?? ""; } set { Set("PROGRAM", value); } }
        public object[] Arguments
        {
            get { string a = Get("ARGUMENTS"); return string.IsNullOrEmpty(a) ? new object[0] : a.Split('\n').Cast<object>().ToArray(); }
            set { Set("ARGUMENTS", value == null ? null : string.Join("\n", value)); }
        }
        public jtxStepTypeIndicator IndicatorShape { get { return (jtxStepTypeIndicator)GetInt("INDICATOR"); } set { Set("INDICATOR", (int)value); } }
        public jtxStepDescriptionType StepDescriptionType { get { return (jtxStepDescriptionType)GetInt("STEP_DESC_TYPE"); } set { Set("STEP_DESC_TYPE", (int)value); } }
        public string StepDescriptionHTML { get { return Get("STEP_DESC_HTML") ?? ""; } set { Set("STEP_DESC_HTML", value); } }
        public string StepDescriptionLink { get { return Get("STEP_DESC_LINK") ?? ""; } set { Set("STEP_DESC_LINK", value); } }
        public jtxStepTypePlatform SupportedPlatform { get { return (jtxStepTypePlatform)GetInt("PLATFORM"); } set { Set("PLATFORM", (int)value); } }
        public void StoreFile(string fileName) { Set("FILE_NAME", fileName); }
        /// <summary>
        /// The step type's setters write to the row at once in this stub, so Store writes nothing
        /// more.
        /// </summary>
        public void Store() { }
    }

    /// <summary>
    /// Replaces the tokens of a text: [JOB:&lt;column of JTX_JOBS&gt;] with the job's value, [SYS:CUR_DATE] and
    /// [SYS:CUR_USER]. Tokens it does not know stay as they are.
    /// </summary>
    public class JTXTokenManagerClass : JTXTokenManager
    {
        public IJTXDatabase Database { get; set; }
        public IJTXJob Job { get; set; }
        public string SourceText { get; set; }
        public IJTXTokenParserSet Parsers => new JTXTokenParserSet(new IJTXTokenParser2[] { new JobTokens(), new SystemTokens() });

        public string Parse()
        {
            return System.Text.RegularExpressions.Regex.Replace(SourceText ?? "", @"\[(JOB|SYS):(\w+)\]", m =>
            {
                string name = m.Groups[2].Value.ToUpperInvariant();
                if (m.Groups[1].Value.Equals("SYS", StringComparison.OrdinalIgnoreCase))
                    return name == "CUR_DATE" ? DateTime.Now.ToShortDateString() : name == "CUR_USER" ? Environment.UserName : m.Value;
                string column = name == "ID" ? "JOB_ID" : name == "NAME" ? "JOB_NAME" : name;
                return (string)(Job as JTXJob)?.Row.Attribute(column) ?? m.Value;
            }, System.Text.RegularExpressions.RegexOptions.IgnoreCase);
        }

        private class JobTokens : IJTXTokenParser2
        {
            public string Caption => "Job";
            public void GetSupportedTokens2(IJTXDatabase database, out string[] tokens, out string[] descriptions)
            {
                tokens = new[] { "[JOB:ID]", "[JOB:NAME]", "[JOB:ASSIGNED_TO]", "[JOB:OWNED_BY]", "[JOB:DESCRIPTION]", "[JOB:VERSION]", "[JOB:PARENT_VERSION]" };
                descriptions = new[] { "The job's ID", "The job's name", "The user or group the job is assigned to", "The job's owner", "The job's description", "The job's version", "The job's parent version" };
            }
        }

        private class SystemTokens : IJTXTokenParser2
        {
            public string Caption => "System";
            public void GetSupportedTokens2(IJTXDatabase database, out string[] tokens, out string[] descriptions)
            {
                tokens = new[] { "[SYS:CUR_DATE]", "[SYS:CUR_USER]" };
                descriptions = new[] { "Today's date", "The user signed in" };
            }
        }
    }

    /// <summary>Runtime helpers: a class created from its ProgID or CLSID, the system toolboxes, LOI overlap.</summary>
    public class JTXUtilityClass : JTXUtility, IJTXSystemUtilities3, IJTXLOIUtilities
    {
        public object CoCreateObject(string clsid)
        {
            Type t = clsid.StartsWith("{") ? Type.GetTypeFromCLSID(new Guid(clsid)) : Type.GetTypeFromProgID(clsid);
            return t == null ? null : Activator.CreateInstance(t);
        }

        /// <summary>The system toolboxes' folder: ArcToolbox\Toolboxes of the ArcGIS install (InstallDir of HKLM\SOFTWARE\ESRI\ArcGIS), "" without one.</summary>
        public string GetToolboxPath()
        {
            string install = Microsoft.Win32.Registry.GetValue(@"HKEY_LOCAL_MACHINE\SOFTWARE\ESRI\ArcGIS", "InstallDir", null) as string;
            return install == null ? "" : Path.Combine(install, @"ArcToolbox\Toolboxes");
        }

        /// <summary>Areas of interest are drawn on the map control, which is not here: no job's area overlaps.</summary>
        public bool DoesLOIOverlap(IJTXDatabase database, IGeometry loi, int jobTypeID, int jobID, out string overlappingJobs)
        {
            overlappingJobs = "";
            return false;
        }
    }

    internal class JTXNotification : IJTXNotification
    {
        public string Type, Subject;
        public int JobID;
    }

    /// <summary>Notifications are not mailed: each one sent is kept in JTX_NOTIFICATIONS with its subject and subscribers.</summary>
    internal class JTXNotificationManager : IJTXNotificationManager
    {
        private readonly JTXDatabase m_db;
        public JTXNotificationManager(JTXDatabase db) { m_db = db; }

        /// <summary>
        /// The overrides are ignored in this stub. Only the job and system tokens of the type's
        /// subject template are replaced, and the body is not built.
        /// </summary>
        public IJTXNotification GetNotification(string type, IJTXJob job, IPropertySet overrides)
        {
            IJTXNotificationType t = ((IJTXNotificationConfiguration)m_db.ConfigurationManager).GetNotificationType(type);
            if (t == null)
                return null;
            return new JTXNotification { Type = type, JobID = job.ID, Subject = new JTXTokenManagerClass { Database = m_db, Job = job, SourceText = t.SubjectTemplate }.Parse() };
        }

        /// <summary>
        /// This stub ignores the overrides. The subscriber list is read again from the notification
        /// type when the notification is sent, not from the notification object.
        /// </summary>
        public void Send(IJTXNotification notification, IPropertySet overrides)
        {
            JTXNotification n = (JTXNotification)notification;
            XElement row = JTXTables.NewRow(m_db.Store, "JTX_NOTIFICATIONS", "NOTIFICATION_ID");
            row.SetAttributeValue("TYPE", n.Type);
            row.SetAttributeValue("JOB_ID", n.JobID);
            row.SetAttributeValue("SUBJECT", n.Subject);
            row.SetAttributeValue("SENT_TO", string.Join(";", ((IJTXNotificationConfiguration)m_db.ConfigurationManager).GetNotificationType(n.Type).Subscribers));
        }
    }
}

namespace ESRI.ArcGIS.JTX
{
    /// <summary>The per-user logins of a data workspace: rows of JTX_LOGIN_INFO (DATABASE_ID, JTX_USER, USER_NAME, PASSWORD, ENCRYPTED).</summary>
    internal partial class JTXWorkspaceConfiguration
    {
        public IJTXWorkspaceLogin AddLogin(string jtxUserName, string userName, string password, bool encrypted)
        {
            XElement row = JTXTables.NewRow(Store, "JTX_LOGIN_INFO", "LOGIN_ID");
            row.SetAttributeValue("DATABASE_ID", DatabaseID);
            row.SetAttributeValue("JTX_USER", jtxUserName);
            Write(row, userName, password, encrypted);
            return new JTXWorkspaceLogin(row);
        }

        public void UpdateLogin(string jtxUserName, string userName, string password, bool encrypted)
        {
            XElement row = JTXTables.Rows(Store, "JTX_LOGIN_INFO").FirstOrDefault(r => (string)r.Attribute("DATABASE_ID") == DatabaseID
                && string.Equals((string)r.Attribute("JTX_USER"), jtxUserName, StringComparison.OrdinalIgnoreCase));
            if (row == null)
                AddLogin(jtxUserName, userName, password, encrypted);
            else
                Write(row, userName, password, encrypted);
        }

        /// <summary>A stored password is kept encoded and followed by the 19 characters of the time it was stored; one given already encoded is kept as it is.</summary>
        private static void Write(XElement row, string userName, string password, bool encrypted)
        {
            row.SetAttributeValue("USER_NAME", userName);
            row.SetAttributeValue("PASSWORD", encrypted ? password : Convert.ToBase64String(Encoding.UTF8.GetBytes(password ?? "")) + JTXTables.Date(DateTime.Now));
        }

        /// <summary>The stand-in's data workspaces take any login: the connection succeeds when the workspace's data file opens.</summary>
        public void TestConnection(string userName, string password, bool encrypted)
        {
            string dataFile = (string)Row.Attribute("dataFile");
            if (string.IsNullOrEmpty(userName) || dataFile == null || !File.Exists(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(Store.FileName)), dataFile)))
                throw new System.Runtime.InteropServices.COMException("Unable to connect to the data workspace " + Name);
        }
    }

    internal class JTXWorkspaceLogin : IJTXWorkspaceLogin
    {
        private readonly XElement m_row;
        public JTXWorkspaceLogin(XElement row) { m_row = row; }
        public string JTXUserName => (string)m_row.Attribute("JTX_USER");
        public string UserName => (string)m_row.Attribute("USER_NAME");
        public string Password => (string)m_row.Attribute("PASSWORD");
    }
}

namespace ESRI.ArcGIS.JTX
{
    internal class JTXHoldTypeSet : JTXSet<IJTXHoldType>, IJTXHoldTypeSet { public JTXHoldTypeSet(IEnumerable<IJTXHoldType> i) : base(i) { } }
    internal class JTXJobHoldSet : JTXSet<IJTXJobHold>, IJTXJobHoldSet { public JTXJobHoldSet(IEnumerable<IJTXJobHold> i) : base(i) { } }
    internal class JTXJobDependencySet : JTXSet<IJTXJobDependency>, IJTXJobDependencySet { public JTXJobDependencySet(IEnumerable<IJTXJobDependency> i) : base(i) { } }

    internal partial class JTXConfiguration
    {
        public IJTXHoldTypeSet HoldTypes => new JTXHoldTypeSet(JTXTables.Rows(m_store, "JTX_HOLD_TYPES").Select(r => (IJTXHoldType)new JTXHoldType(m_store, r)));
    }

    internal partial class JTXHoldType : JTXRow, IJTXHoldType
    {
        public JTXHoldType(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("HOLD_TYPE_ID");
        public string Name => Get("HOLD_TYPE_NAME");
    }

    /// <summary>A hold on a job: a row of JTX_JOB_HOLDS; released once RELEASED_BY is set.</summary>
    internal class JTXJobHold : JTXRow, IJTXJobHold
    {
        public JTXJobHold(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("HOLD_ID");
        public IJTXHoldType Type { get { XElement t = JTXTables.Find(Data, "JTX_HOLD_TYPES", "HOLD_TYPE_ID", GetInt("HOLD_TYPE_ID")); return t == null ? null : new JTXHoldType(Data, t); } }
        public DateTime HoldDate => JTXTables.Date(Row, "HOLD_DATE");
        public string HoldComments => Get("COMMENTS") ?? "";
        public string ReleasedBy => Get("RELEASED_BY") ?? "";
        public string ReleaseComments { get { return Get("RELEASE_COMMENTS") ?? ""; } set { Set("RELEASE_COMMENTS", value); } }
        /// <summary>
        /// ReleaseComments is written to the row at once in this stub, so Store does nothing.
        /// </summary>
        public void Store() { }
    }

    internal partial class JTXJob : IJTXJobHolds
    {
        private IEnumerable<XElement> HoldRows => JTXTables.Rows(Data, "JTX_JOB_HOLDS").Where(r => (int?)r.Attribute("JOB_ID") == ID);
        private readonly JTXJobHoldSet m_holds = new JTXJobHoldSet(new IJTXJobHold[0]), m_inactiveHolds = new JTXJobHoldSet(new IJTXJobHold[0]);
        public IJTXJobHoldSet Holds { get { ReadHolds(); return m_holds; } }
        public IJTXJobHoldSet InactiveHolds { get { ReadHolds(); return m_inactiveHolds; } }

        /// <summary>The job hands out the same active and released sets each time, read again here, so a set handed out earlier follows the holds this job adds and releases.</summary>
        private void ReadHolds()
        {
            m_holds.Clear();
            m_inactiveHolds.Clear();
            foreach (XElement r in HoldRows)
                (r.Attribute("RELEASED_BY") == null ? m_holds : m_inactiveHolds).Add(new JTXJobHold(Data, r));
        }

        public IJTXJobHold AddHold(IJTXHoldType holdType, string comments)
        {
            XElement row = JTXTables.NewRow(Data, "JTX_JOB_HOLDS", "HOLD_ID");
            row.SetAttributeValue("JOB_ID", ID);
            row.SetAttributeValue("HOLD_TYPE_ID", holdType.ID);
            row.SetAttributeValue("COMMENTS", comments);
            row.SetAttributeValue("HOLD_DATE", JTXTables.Date(DateTime.UtcNow));
            ReadHolds();
            return new JTXJobHold(Data, row);
        }

        public void ReleaseHold(IJTXJobHold hold)
        {
            ((JTXJobHold)hold).Row.SetAttributeValue("RELEASED_BY", Environment.UserName);
            ReadHolds();
        }
    }

    /// <summary>A dependency of one job on another: a row of JTX_JOB_DEPENDENCY.</summary>
    internal class JTXJobDependency : JTXRow, IJTXJobDependency
    {
        public JTXJobDependency(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("DEPENDENCY_ID");
        public int JobID => GetInt("JOB_ID");
        public jtxDependencyType HeldOnType => (jtxDependencyType)GetInt("HELD_ON_TYPE");
        public int HeldOnValue => GetInt("HELD_ON_VALUE");
        public int DepJobID => GetInt("DEPJOB_ID");
        public jtxDependencyType DepOnType => (jtxDependencyType)GetInt("DEP_ON_TYPE");
        public int DepOnValue => GetInt("DEP_ON_VALUE");
    }

    internal partial class JTXJobManager : IJTXJobDependencies
    {
        private IEnumerable<XElement> Dependencies => JTXTables.Rows(m_db.Store, "JTX_JOB_DEPENDENCY");
        private IJTXJobDependencySet Set(IEnumerable<XElement> rows) { return new JTXJobDependencySet(rows.Select(r => (IJTXJobDependency)new JTXJobDependency(m_db.Store, r))); }
        public IJTXJobDependencySet GetAllDependencies(int jobID) { return Set(Dependencies.Where(r => (int?)r.Attribute("JOB_ID") == jobID || (int?)r.Attribute("DEPJOB_ID") == jobID)); }
        public IJTXJobDependencySet GetJobDependencies(int jobID) { return Set(Dependencies.Where(r => (int?)r.Attribute("JOB_ID") == jobID)); }
        public IJTXJobDependencySet GetDependenciesHeldOnJob(int jobID) { return Set(Dependencies.Where(r => (int?)r.Attribute("DEPJOB_ID") == jobID)); }
        public void DeleteDependency(int dependencyID) { JTXTables.Find(m_db.Store, "JTX_JOB_DEPENDENCY", "DEPENDENCY_ID", dependencyID)?.Remove(); }

        public IJTXJobDependency AddDependency(int jobID, jtxDependencyType heldOnType, int heldOnValue, int depJobID, jtxDependencyType depOnType, int depOnValue)
        {
            XElement row = JTXTables.NewRow(m_db.Store, "JTX_JOB_DEPENDENCY", "DEPENDENCY_ID");
            row.SetAttributeValue("JOB_ID", jobID);
            row.SetAttributeValue("HELD_ON_TYPE", (int)heldOnType);
            row.SetAttributeValue("HELD_ON_VALUE", heldOnValue);
            row.SetAttributeValue("DEPJOB_ID", depJobID);
            row.SetAttributeValue("DEP_ON_TYPE", (int)depOnType);
            row.SetAttributeValue("DEP_ON_VALUE", depOnValue);
            return new JTXJobDependency(m_db.Store, row);
        }

        /// <summary>Removes the job's row, and its history when asked.</summary>
        public void DeleteJob(int jobID, bool deleteHistory)
        {
            JTXTables.Find(m_db.Store, "JTX_JOBS", "JOB_ID", jobID)?.Remove();
            if (deleteHistory)
                JTXTables.Rows(m_db.Store, "JTX_HISTORY").Where(r => (int?)r.Attribute("JOB_ID") == jobID).Remove();
        }
    }
}

namespace ESRI.ArcGIS.JTX
{
    internal class JTXAuxContainerConfigSet : JTXSet<IJTXAuxContainerConfig2>, IJTXAuxContainerConfigSet { public JTXAuxContainerConfigSet(IEnumerable<IJTXAuxContainerConfig2> i) : base(i) { } }

    /// <summary>An extended property table of the job types: a row of JTX_AUX_PROPS (TABLE_NAME, CARDINALITY, FOREIGN_KEY, FIELDS).</summary>
    internal partial class JTXAuxContainerConfig : JTXRow, IJTXAuxContainerConfig2
    {
        public JTXAuxContainerConfig(JTXDataStore s, XElement r) : base(s, r) { }
        private string[] Fields => (Get("FIELDS") ?? "").Split(',').Select(f => f.Trim()).Where(f => f.Length > 0).ToArray();
        public string TableName => Get("TABLE_NAME");
        public esriRelCardinality Cardinality => (esriRelCardinality)GetInt("CARDINALITY");
        public string ForeignKeyField => Get("FOREIGN_KEY") ?? "JOB_ID";
        public int Count => Fields.Length;
        public string get_FieldName(int index) { return Fields[index]; }
        public esriFieldType get_DataType(int index) { return Type(index); }
    }

    internal partial class JTXConfiguration
    {
        public IJTXAuxContainerConfigSet GetRelatedContainers(IJTXJobType jobType)
        {
            return new JTXAuxContainerConfigSet(JTXTables.Rows(m_store, "JTX_AUX_PROPS")
                .Where(r => jobType == null || (int?)r.Attribute("JOB_TYPE_ID") == null || (int?)r.Attribute("JOB_TYPE_ID") == jobType.ID)
                .Select(r => (IJTXAuxContainerConfig2)new JTXAuxContainerConfig(m_store, r)));
        }
    }
}
