// Stand-in for the workflow core (ESRI.ArcGIS.JTX): geodatabase changes and logged transactions, the ArcMap
// extension, and the workspaces of a database (its own tables and its data workspaces).
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.JTX
{
    /// <summary>The kinds of a logged change. The short names are the same values under the names other callers use.</summary>
    public enum jtxTransactionType
    {
        jtxTransactionTypeInsert,
        jtxTransactionTypeUpdateOld,
        jtxTransactionTypeUpdateNew,
        jtxTransactionTypeDelete,
        jtxTransactionInsert = jtxTransactionTypeInsert,
        jtxTransactionUpdate = jtxTransactionTypeUpdateOld,
        jtxTransactionDelete = jtxTransactionTypeDelete,
    }

    public interface IJTXFeature
    {
        string GFID { get; }
        int FieldCount { get; }
        string get_FieldName(int index);
        object get_Value(int index);
        IGeometry Shape { get; }
    }
    public interface IJTXChange
    {
        jtxTransactionType ChangeType { get; }
        DateTime ChangeTime { get; }
        int JobID { get; }
        string DatabaseID { get; }
        string DatasetName { get; }
        IJTXFeature BeforeFeature { get; }
        IJTXFeature AfterFeature { get; }
    }
    public interface IJTXChange2 : IJTXChange { string LoggedBy { get; } }
    public interface IJTXChangeSet { int Count { get; } IJTXChange this[int index] { get; } void Add(IJTXChange change); }
    public interface IJTXChangeFactory2
    {
        IJTXChange CreateFromRows2(IJTXDatabase database, int jobID, string databaseID, IDataset dataset, string oidField,
            jtxTransactionType changeType, DateTime changeTime, IRow before, IRow after, string loggedBy);
    }
    public interface IJTXTransaction { DateTime TransactionDate { get; } int JobID { get; } int ID { get; } string XML { get; } }
    public interface IJTXTransactionSet { int Count { get; } IJTXTransaction this[int index] { get; } string XML { get; } IJTXTransaction Next(); }
    public interface IJTXTransactionManager { IJTXTransactionSet GetLoggedTransactions(IQueryFilter filter); }
    public interface IJTXExtension { IJTXDatabase Database { get; } IJTXJob Job { get; } }

    public class JTXChangeSet : IJTXChangeSet
    {
        private readonly List<IJTXChange> m_changes = new List<IJTXChange>();
        public int Count => m_changes.Count;
        public IJTXChange this[int index] => m_changes[index];
        public void Add(IJTXChange change) { m_changes.Add(change); }
    }

    /// <summary>Builds a change from the archived row before and the row after it.</summary>
    public class JTXChangeFactory : IJTXChangeFactory2
    {
        public IJTXChange CreateFromRows2(IJTXDatabase database, int jobID, string databaseID, IDataset dataset, string oidField,
            jtxTransactionType changeType, DateTime changeTime, IRow before, IRow after, string loggedBy)
        {
            return new JTXChange
            {
                ChangeType = changeType, ChangeTime = changeTime, JobID = jobID, DatabaseID = databaseID, DatasetName = dataset.Name, LoggedBy = loggedBy,
                BeforeFeature = before == null ? null : new JTXFeature(before, oidField),
                AfterFeature = after == null ? null : new JTXFeature(after, oidField),
            };
        }
    }

    internal class JTXChange : IJTXChange2
    {
        public jtxTransactionType ChangeType { get; set; }
        public DateTime ChangeTime { get; set; }
        public int JobID { get; set; }
        public string DatabaseID { get; set; }
        public string DatasetName { get; set; }
        public string LoggedBy { get; set; }
        public IJTXFeature BeforeFeature { get; set; }
        public IJTXFeature AfterFeature { get; set; }
    }

    /// <summary>The values of one version of a feature: its object ID, its attributes (the shape apart) and its shape.</summary>
    internal class JTXFeature : IJTXFeature
    {
        private readonly IRow m_row;
        private readonly List<int> m_fields = new List<int>();
        public JTXFeature(IRow row, string oidField)
        {
            m_row = row;
            for (int i = 0; i < row.Fields.FieldCount; i++)
                if (row.Fields.get_Field(i).Type != esriFieldType.esriFieldTypeGeometry) m_fields.Add(i);
            GFID = Convert.ToString(row.get_Value(row.Fields.FindField(oidField)));
        }
        public string GFID { get; }
        public int FieldCount => m_fields.Count;
        public string get_FieldName(int index) { return m_row.Fields.get_Field(m_fields[index]).Name; }
        public object get_Value(int index) { return m_row.get_Value(m_fields[index]); }
        public IGeometry Shape => (m_row as IFeature)?.Shape;
    }

    /// <summary>The transactions logged in table JTX_TRANSACTIONS (TRANSACTION_DATE, JOB_ID) of the database's workspace.</summary>
    internal class JTXTransactionManager : IJTXTransactionManager
    {
        private readonly IJTXDatabase m_db;
        public JTXTransactionManager(IJTXDatabase db) { m_db = db; }
        public IJTXTransactionSet GetLoggedTransactions(IQueryFilter filter)
        {
            ITable table = ((IFeatureWorkspace)m_db.JTXWorkspace).OpenTable("JTX_TRANSACTIONS");
            ICursor cursor = table.Search(filter, false);
            int date = cursor.FindField("TRANSACTION_DATE"), job = cursor.FindField("JOB_ID");
            JTXTransactionSet set = new JTXTransactionSet();
            for (IRow r = cursor.NextRow(); r != null; r = cursor.NextRow())
                set.Add(new JTXTransaction { ID = r.OID, TransactionDate = (DateTime)r.get_Value(date), JobID = (int)r.get_Value(job) });
            return set;
        }
    }
    /// <summary>A logged transaction; its XML is one Transaction element.</summary>
    internal class JTXTransaction : IJTXTransaction
    {
        public int ID { get; set; }
        public DateTime TransactionDate { get; set; }
        public int JobID { get; set; }
        public string XML => new XElement("Transaction", new XAttribute("ID", ID), new XAttribute("JobID", JobID),
            new XAttribute("TransactionDate", TransactionDate.ToString("s", System.Globalization.CultureInfo.InvariantCulture))).ToString();
    }
    /// <summary>The transactions in turn (Next), or all of them in one Transactions element (XML).</summary>
    internal class JTXTransactionSet : JTXSet<IJTXTransaction>, IJTXTransactionSet
    {
        public JTXTransactionSet() : base(new IJTXTransaction[0]) { }
        public string XML => "<Transactions>" + string.Concat(this.Select(t => t.XML)) + "</Transactions>";
    }

    /// <summary>
    /// The workflow core's ArcMap extension: the database it works on and the job open in ArcMap. On Startup it
    /// opens the active database unless the host has handed it one.
    /// </summary>
    public class JTXExtensionClass : IJTXExtension, IExtension, IExtensionConfig
    {
        public string Name { get; set; } = "JTX Extension";
        public IJTXDatabase Database { get; set; }
        public IJTXJob Job { get; set; }
        public esriExtensionState State { get; set; } = esriExtensionState.esriESEnabled;
        public string ProductName => Name;
        public string Description => Name;
        public void Startup(ref object initializationData)
        {
            if (Database == null) Database = new JTXDatabaseManagerClass().GetActiveDatabase(false);
        }
        public void Shutdown() { }
    }

    public partial class JTXDatabase
    {
        private readonly Dictionary<string, GdbWorkspace> m_workspaces = new Dictionary<string, GdbWorkspace>();

        /// <summary>The database's own tables (JTX_HISTORY_SESSIONS, ...) are the tables of its data file.</summary>
        public IWorkspace JTXWorkspace => Workspace("", () => new GdbWorkspace(Store.Document.Root));
        public IJTXTransactionManager TransactionManager => new JTXTransactionManager(this);

        /// <summary>
        /// A data workspace: the row of table DataWorkspaces with this id names in column dataFile the stand-in
        /// geodatabase file (GdbWorkspace), read from the data file's folder. One copy is kept per database.
        /// </summary>
        public IWorkspace GetDataWorkspace(string databaseID, string version)
        {
            XElement row = Store.Find("DataWorkspaces", "id", databaseID);
            if (row == null) throw new ArgumentException("No data workspace with ID " + databaseID);
            return Workspace(databaseID, () => GdbWorkspace.Open(Path.Combine(Path.GetDirectoryName(Path.GetFullPath(Store.FileName)), (string)row.Attribute("dataFile"))));
        }

        private IWorkspace Workspace(string id, Func<GdbWorkspace> open)
        {
            if (!m_workspaces.TryGetValue(id, out GdbWorkspace ws)) m_workspaces[id] = ws = open();
            return ws;
        }
    }
}
