// Stand-in for the workflow core (ESRI.ArcGIS.JTX): the configuration interfaces that the configuration manager
// (046) names, and what the data file holds of them: job filters (JTX_JOB_FILTERS), reports (JTX_REPORTS),
// workflows (JTX_WORKFLOWS), spatial notification rules (JTX_SPAT_NOTIF_RULES), object permissions
// (JTX_OBJECT_PERMISSIONS), replication nodes (JTX_REPLICATION_NODES), and the edits of the other tables.
using System;
using System.Collections.Generic;
using System.Globalization;
using System.IO;
using System.Linq;
using System.Xml.Linq;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using Microsoft.Win32;

namespace ESRI.ArcGIS.JTX
{
    public enum jtxConflictAction { jtxImport, jtxImportRetainPath, jtxConflictActionDoNotImportDocument, jtxConflictActionImportDocument, jtxConflictActionReplaceDocument }
    public enum jtxMapType { jtxMapTypeAOIBase, jtxMapTypeJobTypeBase, jtxMapTypeView }
    public enum esriJTXMessageCode { esriJTXMessageCode_STATUS_CHANGE }
    public enum esriJTXMessageType { esriJTXMessageTypeInformation }
    public static class esriJTXLogMessageType { public const int esriJTXLogOn = 1; }

    public partial interface IJTXConfiguration
    {
        IJTXJobType GetJobType(string name);
        IJTXPriority GetPriority(string name);
        IJTXPrivilege GetPrivilege(string name);
        IJTXStatus GetStatus(string name);
        IJTXStepType GetStepType(string name);
        IJTXStepTypeSet StepTypes { get; }
    }
    public partial interface IJTXConfiguration2
    {
        bool CanUpdateUsers { get; }
        bool CanManageUserGroupXREF { get; }
        bool CanManageGroupPrivilegeXREF { get; }
        bool CanManageGroupFilterXREF { get; }
        IJTXTableRelationship GetTableRelationship(string tableName);
        IJTXUserGroup GetUserGroupByUID(object uid);
        IJTXJobFilterManager JobFilterManager { get; }
        IJTXReportManager ReportManager { get; }
        void RemoveTaskAssistantWorkflowRecord(string alias);
    }
    public partial interface IJTXConfiguration3
    {
        IJTXJobQuery CopyJobQuery(IJTXJobQuery query);
        IJTXStepType CopyStepType(IJTXStepType stepType);
        IJTXWorkflow CopyWorkflow(IJTXWorkflow workflow);
        IJTXWorkflowSet Workflows { get; }
        IJTXWorkflow GetWorkflow(string name);
        void DeleteWorkflow(int id);
        IJTXMap GetJTXMap(string name);
        void DeleteJTXMap(int id);
        IJTXObjectPermissionSet GetObjectPermissionsByObject(string guid);
        void DeleteObjectPermission(IJTXObjectPermission permission);
        IJTXReplicationNodeSet ReplicationNodes { get; }
        IJTXReplicationNodeEdit CreateReplicationNode();
        void DeleteReplicationNode(int id);
        void ReplaceTaskAssistantWorkflowRecord(string oldAlias, string alias, string xmlFileName, string styleFileName);
    }
    public partial interface IJTXConfigurationEdit
    {
        IJTXUser CreateUser();
        void DeleteUser(string userName);
        void DeleteUserGroup(string groupName);
        IJTXPrivilege CreatePrivilege();
        void DeletePrivilege(string name);
        IJTXActivityType CreateActivityType();
        IJTXActivityType GetActivityTypeByID(int id);
        void DeleteActivityType(int id);
        void DeleteStatus(int id);
        void DeletePriority(int value);
        void DeleteJobType(int id);
        void DeleteStepType(int id);
        void DeleteHoldType(int id);
    }
    public partial interface IJTXConfigurationEdit2 : IJTXConfigurationEdit { void RemoveTableRelationship(string tableName); }
    public partial interface IJTXNotificationConfiguration { void DeleteNotificationType(string type); }
    public partial interface IJTXLocalSettings { string LogPath { get; } }

    public partial interface IJTXDatabase2
    {
        void InvalidateDataWorkspaceNames();
        IJTXSpatialNotificationManager SpatialNotificationManager { get; }
    }
    public interface IJTXDatabase3 : IJTXDatabase2 { string RepositoryName { get; } }
    public partial interface IJTXDatabase4 { bool ParseTokens { get; set; } }
    public partial interface IJTXDatabaseConnection
    {
        IJTXWorkspaceConfiguration JTXSystemWorkspace { get; }
        IJTXWorkspaceConfiguration AddDataWorkspace();
        void RemoveDataWorkspace(string databaseID);
    }
    public partial interface IJTXDatabaseConnectionManager
    {
        IPropertySet GetBasicConnectionProps(string alias);
        IJTXDatabaseConnection AddConnection(string alias, string database);
        void UpdateConnection(string oldAlias, string alias, string database);
    }
    public partial interface IJTXWorkspaceConfiguration { void Store(); }
    public partial interface IJTXWorkspaceConfiguration2 { IPropertySet ConnectionProperties { get; set; } }

    public interface IJTXUserConfig
    {
        string UserName { set; }
        string FirstName { set; }
        string LastName { set; }
        string FullName { set; }
        string Email { set; }
        void Store();
    }
    public partial interface IJTXUserGroup2 : IJTXUserGroup { string UID { get; } }
    public interface IJTXUserGroupConfig2
    {
        void AssignPrivilegeToGroup2(object privilegeUID);
        void RemovePrivilegeFromGroup2(object privilegeUID);
    }
    public partial interface IJTXPrivilege2 { string UID { get; } }
    public interface IJTXPrivilegeConfig { string Name { set; } string Description { set; } void Store(); }
    public interface IJTXActivityTypeConfig : IJTXActivityType
    {
        new string Name { get; set; }
        new string Description { get; set; }
        new string Message { get; set; }
        void Store();
    }

    public interface IJTXJobFilter { string UID { get; } string Name { get; } string Description { get; } }
    public interface IJTXJobFilterSet { int Count { get; } IJTXJobFilter this[int index] { get; } void Reset(); IJTXJobFilter Next(); }
    public partial interface IJTXJobFilterManager { IJTXJobFilterSet JobFilters { get; } void DeleteJobFilter(object uid); }
    public interface IJTXJobFilterManager2 : IJTXJobFilterManager { IJTXJobFilter GetJobFilterByID(object uid); }

    public partial interface IJTXReport { int ID { get; } string Description { get; } string Hierarchy { get; } }
    public interface IJTXReportSet { int Count { get; } void Reset(); IJTXReport Next(); }
    public partial interface IJTXReportManager { IJTXReportSet GetReports(); void DeleteReport(int id); }
    public interface IJTXReportManager2 : IJTXReportManager { IJTXReport GetReportByID(int id); }
    public interface IJTXIdentifier { string GUID { get; } }
    public interface IJTXObjectPermission { string ObjectGUID { get; } string GroupName { get; } }
    public interface IJTXObjectPermissionSet { int Count { get; } IJTXObjectPermission this[int index] { get; } }

    public interface IJTXWorkflow { int ID { get; } string Name { get; } string Category { get; } string Description { get; } }
    public interface IJTXWorkflow2 : IJTXWorkflow { }
    public interface IJTXWorkflowSet { int Count { get; } IJTXWorkflow this[int index] { get; } }
    public partial interface IJTXJobType { string Description { get; } }
    public partial interface IJTXJobType2 { string Category { get; } jtxJobTypeState State { get; } }
    public interface IJTXJobType4 : IJTXJobType3 { IJTXWorkflow Workflow { get; } }
    public partial interface IJTXStepType { string Description { get; } jtxExecutionType ExecutionType { get; } string ProgramCalled { get; } }
    public interface IJTXStepTypeSet { int Count { get; } IJTXStepType this[int index] { get; } }
    public partial interface IJTXMap { int ID { get; } string Category { get; } string Description { get; } bool InUse { get; } }
    public partial interface IJTXTableRelationship { string Name { get; } esriRelCardinality Cardinality { get; } }
    public interface IJTXJobQueryContainer2 : IJTXJobQueryContainer { IJTXJobQuery GetJobQueryByID(int id); }

    public interface IJTXChangeRule { int ID { get; } string Name { get; } string Description { get; } object Notifier { get; } void Store(); }
    public interface IJTXChangeRuleSet { int Count { get; } IJTXChangeRule this[int index] { get; } }
    public partial interface IJTXSpatialNotificationManager { IJTXChangeRuleSet ChangeRules { get; } void DeleteChangeRule(int id); }

    public partial interface IJTXReplicationNodeEdit
    {
        IJTXDatabase Database { set; }
        string DBServer { set; }
        string DBInstance { set; }
        string GDBVersion { set; }
        void Store();
    }

    // Configuration transfer: reading, importing and exporting configuration XML (its conflicts included).
    public interface IJTXImportConflict { string Description { get; } bool Resolvable { get; } bool Resolved { get; } bool Resolve(); }
    public interface IJTXImportConflictSet { int Count { get; } IJTXImportConflict this[int index] { get; } }
    public interface IJTXImportConflictAuxPropTableNotExist : IJTXImportConflict { string TableName { get; } IFields Fields { get; } bool CanSkip { get; } bool Skip { get; set; } }
    public interface IJTXImpConflictAuxTableUpgrade : IJTXImportConflict { string TableName { get; } IFields Fields { get; } bool CanSkip { get; } bool Skip { get; set; } }
    public interface IJTXImportConflictMapDocument : IJTXImportConflict
    {
        jtxMapType MapType { get; }
        jtxConflictAction Action { get; set; }
        string DocumentPath { get; set; }
        void ExportToFile(string fileName);
    }
    public interface IJTXXMLStreamReader { string[] ObjectNames { get; } IJTXImportConflictSet ImportConflicts { get; } }
    public interface IJTXXMLStreamWriter { void AddJTXObject(string objectType, object obj); string XML { get; } }
    public interface IJTXXMLStreamWriter2 : IJTXXMLStreamWriter { bool PackageMode { get; set; } }
    public interface IJTXTransfer
    {
        IJTXXMLStreamReader ReadXML(string xml, out bool cancel);
        void ImportXML(string xml, out bool cancel, IJTXXMLStreamReader reader);
        string ExportConfiguration();
        void ClearDatabase();
    }

    public interface IJTXAuxContainerConfig
    {
        esriFieldType get_DataType(int index);
        string get_FieldDomainName(int index);
        object get_DefaultValue(int index);
        void set_DefaultValue(int index, object value);
    }
    public partial interface IJTXAuxContainerConfig2 : IJTXAuxContainerConfig
    {
        string get_Filter(int index);
        void set_Filter(int index, string value);
        string get_TableListClass(int index);
        void set_TableListClass(int index, string value);
        string get_TableListStoreField(int index);
        void set_TableListStoreField(int index, string value);
        string get_TableListDisplayField(int index);
        void set_TableListDisplayField(int index, string value);
    }

    [System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.Guid("FD627C6C-72F2-4C35-B80F-4FAB839BB8FC"), System.Runtime.InteropServices.CoClass(typeof(JTXDatabaseConnectionManagerClass))] public interface JTXDatabaseConnectionManager : IJTXDatabaseConnectionManager { }

    /// <summary>Writes configuration objects of the data file as XML: &lt;JTX&gt; with one element per object, its row under the object's type, which names the row's table (JTXTransfer.cs).</summary>
    public class JTXXMLStreamWriterClass : IJTXXMLStreamWriter2
    {
        private readonly XElement m_root = new XElement("JTX");
        public bool PackageMode { get; set; }
        /// <summary>A set of objects (a job set) is written as one element holding the row of each.</summary>
        public void AddJTXObject(string objectType, object obj)
        {
            IEnumerable<XElement> rows = (obj is JTXJobSet set ? set.Cast<object>() : new[] { obj }).Select(o => (o as JTXRow)?.Row ?? (o as JTXRecord)?.Row).ToList();
            if (rows.Contains(null))
                throw new ArgumentException("Not a configuration object of this database", "obj");
            string table = rows.Select(r => r.Parent?.Name.LocalName).FirstOrDefault();
            m_root.Add(new XElement(objectType, table == null ? null : new XAttribute("table", table), rows.Select(r => new XElement(r))));
        }
        public string XML => m_root.ToString();
    }

    internal class JTXStepTypeSet : JTXSet<IJTXStepType>, IJTXStepTypeSet { public JTXStepTypeSet(IEnumerable<IJTXStepType> i) : base(i) { } }
    internal class JTXWorkflowSet : JTXSet<IJTXWorkflow>, IJTXWorkflowSet { public JTXWorkflowSet(IEnumerable<IJTXWorkflow> i) : base(i) { } }
    internal class JTXJobFilterSet : JTXSet<IJTXJobFilter>, IJTXJobFilterSet { public JTXJobFilterSet(IEnumerable<IJTXJobFilter> i) : base(i) { } }
    internal class JTXReportSet : JTXSet<IJTXReport>, IJTXReportSet { public JTXReportSet(IEnumerable<IJTXReport> i) : base(i) { } }
    internal class JTXChangeRuleSet : JTXSet<IJTXChangeRule>, IJTXChangeRuleSet { public JTXChangeRuleSet(IEnumerable<IJTXChangeRule> i) : base(i) { } }
    internal class JTXObjectPermissionSet : JTXSet<IJTXObjectPermission>, IJTXObjectPermissionSet { public JTXObjectPermissionSet(IEnumerable<IJTXObjectPermission> i) : base(i) { } }

    internal partial class JTXConfiguration : IJTXConfigurationEdit2, IJTXJobFilterManager2, IJTXReportManager2
    {
        private T Named<T>(string table, string column, string name, Func<XElement, T> make) where T : class
        {
            XElement row = m_store.Find(table, column, name);
            return row == null ? null : make(row);
        }
        private void Delete(string table, string column, object value) { JTXTables.Find(m_store, table, column, value)?.Remove(); }

        public IJTXJobType GetJobType(string name) { return Named<IJTXJobType>("JTX_JOB_TYPES", "JOB_TYPE_NAME", name, r => new JTXJobType(m_store, r)); }
        public IJTXPriority GetPriority(string name) { return Named<IJTXPriority>("Priorities", "name", name, r => new JTXPriority(m_store, r)); }
        public IJTXPrivilege GetPrivilege(string name) { return Named<IJTXPrivilege>("Privileges", "name", name, r => new JTXPrivilege(m_store, r)); }
        public IJTXStatus GetStatus(string name) { return Named<IJTXStatus>("Statuses", "name", name, r => new JTXStatus(m_store, r)); }
        public IJTXStepType GetStepType(string name) { return Named<IJTXStepType>("JTX_STEP_TYPES", "STEP_TYPE_NAME", name, r => new JTXStepType(m_store, r)); }
        public IJTXStepTypeSet StepTypes => new JTXStepTypeSet(JTXTables.Rows(m_store, "JTX_STEP_TYPES").Select(r => (IJTXStepType)new JTXStepType(m_store, r)));

        /// <summary>Users and their groups come from the Windows domain when the property USE_USER_DOMAIN is TRUE; then they are not edited here.</summary>
        public bool CanUpdateUsers => !string.Equals(GetProperty("USE_USER_DOMAIN"), "TRUE", StringComparison.OrdinalIgnoreCase);
        public bool CanManageUserGroupXREF => CanUpdateUsers;
        public bool CanManageGroupPrivilegeXREF => true;
        public bool CanManageGroupFilterXREF => true;

        public IJTXTableRelationship GetTableRelationship(string tableName) { return Named<IJTXTableRelationship>("JTX_AUX_PROPS", "TABLE_NAME", tableName, r => new JTXTableRelationship(m_store, r)); }
        public void RemoveTableRelationship(string tableName) { Delete("JTX_AUX_PROPS", "TABLE_NAME", tableName); }
        public IJTXUserGroup GetUserGroupByUID(object uid) { return GetUserGroup(Convert.ToString(uid, CultureInfo.InvariantCulture)); }
        public IJTXJobFilterManager JobFilterManager => this;
        public IJTXReportManager ReportManager => this;
        public void RemoveTaskAssistantWorkflowRecord(string alias) { Delete("JTX_TA_WORKFLOWS", "ALIAS", alias); }

        public void ReplaceTaskAssistantWorkflowRecord(string oldAlias, string alias, string xmlFileName, string styleFileName)
        {
            JTXTaskAssistantWorkflowRecord record = (JTXTaskAssistantWorkflowRecord)GetTaskAssistantWorkflowRecord(oldAlias);
            record.Alias = alias;
            if (!string.IsNullOrEmpty(xmlFileName))
                record.StoreWorkflowXMLFile(xmlFileName, styleFileName);
        }

        public IJTXJobQuery CopyJobQuery(IJTXJobQuery query)
        {
            XElement source = ((JTXJobQuery)query).Row;
            XElement row = JTXTables.NewRow(m_store, "JTX_JOB_QUERIES", "QUERY_ID");
            foreach (XAttribute a in source.Attributes().Where(a => a.Name != "QUERY_ID"))
                row.SetAttributeValue(a.Name, a.Value);
            row.SetAttributeValue("QUERY_NAME", "Copy of " + query.Name);
            return new JTXJobQuery(m_store, row);
        }

        public IJTXStepType CopyStepType(IJTXStepType stepType)
        {
            XElement source = ((JTXStepType)stepType).Row;
            XElement row = JTXTables.NewRow(m_store, "JTX_STEP_TYPES", "STEP_TYPE_ID");
            foreach (XAttribute a in source.Attributes().Where(a => a.Name != "STEP_TYPE_ID"))
                row.SetAttributeValue(a.Name, a.Value);
            row.SetAttributeValue("STEP_TYPE_NAME", "Copy of " + stepType.Name);
            return new JTXStepType(m_store, row);
        }

        public IJTXWorkflow CopyWorkflow(IJTXWorkflow workflow)
        {
            XElement source = ((JTXWorkflow)workflow).Row;
            XElement row = JTXTables.NewRow(m_store, "JTX_WORKFLOWS", "WORKFLOW_ID");
            foreach (XAttribute a in source.Attributes().Where(a => a.Name != "WORKFLOW_ID"))
                row.SetAttributeValue(a.Name, a.Value);
            row.SetAttributeValue("NAME", "Copy of " + workflow.Name);
            new JTXWorkflow(m_store, row).WorkflowModel.CopyFrom(((JTXWorkflow)workflow).WorkflowModel);
            return new JTXWorkflow(m_store, row);
        }

        public IJTXWorkflowSet Workflows => new JTXWorkflowSet(JTXTables.Rows(m_store, "JTX_WORKFLOWS").Select(r => (IJTXWorkflow)new JTXWorkflow(m_store, r)));
        public IJTXWorkflow GetWorkflow(string name) { return Named<IJTXWorkflow>("JTX_WORKFLOWS", "NAME", name, r => new JTXWorkflow(m_store, r)); }
        /// <summary>The workflow goes with its steps and paths.</summary>
        public void DeleteWorkflow(int id)
        {
            Delete("JTX_WORKFLOWS", "WORKFLOW_ID", id);
            foreach (string table in new[] { "JTX_JOB_TYPE_STEP", "JTX_JOB_TYPE_STEP_XREF" })
                JTXTables.Rows(m_store, table).Where(r => (int?)r.Attribute("JOB_TYPE_ID") == id).Remove();
        }
        public IJTXMap GetJTXMap(string name) { return Named<IJTXMap>("JTX_MAPS", "MAP_NAME", name, r => new JTXMap(m_store, r)); }
        public void DeleteJTXMap(int id) { Delete("JTX_MAPS", "MAP_ID", id); }

        public IJTXObjectPermissionSet GetObjectPermissionsByObject(string guid)
        {
            return new JTXObjectPermissionSet(JTXTables.Rows(m_store, "JTX_OBJECT_PERMISSIONS").Where(r => (string)r.Attribute("OBJECT_GUID") == guid)
                .Select(r => (IJTXObjectPermission)new JTXObjectPermission(m_store, r)));
        }
        public void DeleteObjectPermission(IJTXObjectPermission permission) { ((JTXObjectPermission)permission).Row.Remove(); }

        public IJTXReplicationNodeSet ReplicationNodes
        {
            get
            {
                JTXReplicationNodeSet set = new JTXReplicationNodeSet();
                foreach (XElement r in JTXTables.Rows(m_store, "JTX_REPLICATION_NODES"))
                    set.Add(new JTXReplicationNode { ID = (int)r.Attribute("NODE_ID"), Name = (string)r.Attribute("NAME"), ServerURL = (string)r.Attribute("SERVER_URL"),
                        IsParent = (bool?)r.Attribute("IS_PARENT") ?? false, IsConnected = (bool?)r.Attribute("IS_CONNECTED") ?? false,
                        LastSync = r.Attribute("LAST_SYNC") == null ? DateTime.MinValue : JTXTables.Date(r, "LAST_SYNC") }); // never synchronized
                return set;
            }
        }

        /// <summary>A new node is written to JTX_REPLICATION_NODES when it is stored.</summary>
        public IJTXReplicationNodeEdit CreateReplicationNode()
        {
            JTXReplicationNode node = new JTXReplicationNode();
            node.Stored += () =>
            {
                XElement row = JTXTables.Find(m_store, "JTX_REPLICATION_NODES", "NODE_ID", node.ID) ?? JTXTables.NewRow(m_store, "JTX_REPLICATION_NODES", "NODE_ID");
                node.ID = (int)row.Attribute("NODE_ID");
                row.SetAttributeValue("NAME", node.Name);
                row.SetAttributeValue("SERVER_URL", node.ServerURL);
                row.SetAttributeValue("IS_PARENT", node.IsParent);
                row.SetAttributeValue("IS_CONNECTED", node.IsConnected);
                row.SetAttributeValue("LAST_SYNC", JTXTables.Date(node.LastSync));
            };
            return node;
        }
        public void DeleteReplicationNode(int id) { Delete("JTX_REPLICATION_NODES", "NODE_ID", id); }

        public IJTXUser CreateUser() { return new JTXUser(m_store, m_store.AddRow("Users", new XElement("User"))); }
        public void DeleteUser(string userName)
        {
            m_store.Find("Users", "name", userName)?.Remove();
            m_store.Rows("GroupMembers").Where(m => string.Equals((string)m.Attribute("user"), userName, StringComparison.OrdinalIgnoreCase)).Remove();
        }
        public void DeleteUserGroup(string groupName)
        {
            m_store.Find("Groups", "name", groupName)?.Remove();
            m_store.Rows("GroupMembers").Concat(m_store.Rows("GroupPrivileges")).Concat(m_store.Rows("GroupFilters")).Where(m => string.Equals((string)m.Attribute("group"), groupName, StringComparison.OrdinalIgnoreCase)).Remove();
        }
        public IJTXPrivilege CreatePrivilege() { return new JTXPrivilege(m_store, m_store.AddRow("Privileges", new XElement("Privilege"))); }
        public void DeletePrivilege(string name)
        {
            m_store.Find("Privileges", "name", name)?.Remove();
            m_store.Rows("GroupPrivileges").Where(m => string.Equals((string)m.Attribute("privilege"), name, StringComparison.OrdinalIgnoreCase)).Remove();
        }

        public IJTXActivityType CreateActivityType()
        {
            int id = m_store.Rows("ActivityTypes").Select(r => (int?)r.Attribute("id") ?? 0).DefaultIfEmpty(0).Max() + 1;
            return new JTXActivityType(m_store, m_store.AddRow("ActivityTypes", new XElement("ActivityType", new XAttribute("id", id))));
        }
        public IJTXActivityType GetActivityTypeByID(int id) { return Named<IJTXActivityType>("ActivityTypes", "id", id.ToString(CultureInfo.InvariantCulture), r => new JTXActivityType(m_store, r)); }
        public void DeleteActivityType(int id) { m_store.Find("ActivityTypes", "id", id.ToString(CultureInfo.InvariantCulture))?.Remove(); }
        public void DeleteStatus(int id) { m_store.Find("Statuses", "id", id.ToString(CultureInfo.InvariantCulture))?.Remove(); }
        public void DeletePriority(int value) { m_store.Find("Priorities", "value", value.ToString(CultureInfo.InvariantCulture))?.Remove(); }
        public void DeleteJobType(int id) { Delete("JTX_JOB_TYPES", "JOB_TYPE_ID", id); }
        public void DeleteStepType(int id) { Delete("JTX_STEP_TYPES", "STEP_TYPE_ID", id); }
        public void DeleteHoldType(int id) { Delete("JTX_HOLD_TYPES", "HOLD_TYPE_ID", id); }
        public void DeleteNotificationType(string type)
        {
            m_store.Find("NotificationTypes", "type", type)?.Remove();
            m_store.Rows("NotificationSubscribers").Where(n => (string)n.Attribute("type") == type).Remove();
        }

        /// <summary>The log folder of this machine: HKLM\Software\ESRI\WMX\10.8, value LogsPath.</summary>
        public string LogPath
        {
            get
            {
                using (RegistryKey key = Registry.LocalMachine.OpenSubKey(@"Software\ESRI\WMX\10.8"))
                    return key?.GetValue("LogsPath") is string path ? Environment.ExpandEnvironmentVariables(path) : null;
            }
        }

        public IJTXJobFilterSet JobFilters => new JTXJobFilterSet(JTXTables.Rows(m_store, "JTX_JOB_FILTERS").Select(r => (IJTXJobFilter)new JTXJobFilter(m_store, r)));
        public IJTXJobFilter GetJobFilterByID(object uid) { return Named<IJTXJobFilter>("JTX_JOB_FILTERS", "UID", Convert.ToString(uid, CultureInfo.InvariantCulture), r => new JTXJobFilter(m_store, r)); }
        public void DeleteJobFilter(object uid) { Delete("JTX_JOB_FILTERS", "UID", uid); }

        public IJTXReportSet GetReports() { return new JTXReportSet(JTXTables.Rows(m_store, "JTX_REPORTS").Select(r => (IJTXReport)new JTXReport(m_store, r))); }
        public IJTXReport GetReportByID(int id) { return Named<IJTXReport>("JTX_REPORTS", "REPORT_ID", id.ToString(CultureInfo.InvariantCulture), r => new JTXReport(m_store, r)); }
        public void DeleteReport(int id) { Delete("JTX_REPORTS", "REPORT_ID", id); }
    }

    public partial class JTXDatabase : IJTXDatabase3, IJTXSpatialNotificationManager
    {
        public bool ParseTokens { get; set; } = true;
        /// <summary>Data workspace names are read from the data each time, so there is nothing to forget.</summary>
        public void InvalidateDataWorkspaceNames() { }
        public IJTXSpatialNotificationManager SpatialNotificationManager => this;
        public IJTXChangeRuleSet ChangeRules => new JTXChangeRuleSet(JTXTables.Rows(Store, "JTX_SPAT_NOTIF_RULES").Select(r => (IJTXChangeRule)new JTXChangeRule(Store, r)));
        public void DeleteChangeRule(int id) { JTXTables.Find(Store, "JTX_SPAT_NOTIF_RULES", "RULE_ID", id)?.Remove(); }
        /// <summary>The workspace's row goes, with the logins kept for it.</summary>
        public void RemoveDataWorkspace(string databaseID)
        {
            Store.Find("DataWorkspaces", "id", databaseID)?.Remove();
            JTXTables.Rows(Store, "JTX_LOGIN_INFO").Where(r => (string)r.Attribute("DATABASE_ID") == databaseID).Remove();
        }

        /// <summary>The database's own workspace: the data file itself.</summary>
        public IJTXWorkspaceConfiguration JTXSystemWorkspace => new JTXWorkspaceConfiguration(Store, new XElement("DataWorkspace", new XAttribute("id", "system"), new XAttribute("name", Alias), new XAttribute("dataFile", Path.GetFileName(Store.FileName))));
        public IJTXWorkspaceConfiguration AddDataWorkspace()
        {
            int n = Store.Rows("DataWorkspaces").Count() + 1;
            while (Store.Find("DataWorkspaces", "id", "data" + n) != null) n++;
            return new JTXWorkspaceConfiguration(Store, new XElement("DataWorkspace", new XAttribute("id", "data" + n), new XAttribute("name", "data" + n)));
        }
    }

    public partial class JTXDatabaseConnectionManagerClass : JTXDatabaseConnectionManager
    {
        /// <summary>The connection's properties: DATABASE, the data file that its connection file names.</summary>
        public IPropertySet GetBasicConnectionProps(string alias)
        {
            esriSystem.PropertySetObject props = new esriSystem.PropertySetObject();
            props.SetProperty("DATABASE", (string)XDocument.Load(ConnectionFile(alias)).Root.Attribute("dataFile"));
            return props;
        }

        /// <summary>Writes the connection file &lt;alias&gt;.jtc naming the database's data file, and opens the database.</summary>
        public IJTXDatabaseConnection AddConnection(string alias, string database)
        {
            if (File.Exists(ConnectionFile(alias)))
                throw new ArgumentException("A connection named " + alias + " exists");
            Directory.CreateDirectory(ConnectionDirectory);
            new XDocument(new XElement("JTXConnection", new XAttribute("dataFile", database))).Save(ConnectionFile(alias));
            return GetConnection(alias);
        }

        /// <summary>Rewrites the connection under its new name; the active database follows a renamed connection.</summary>
        public void UpdateConnection(string oldAlias, string alias, string database)
        {
            bool active = string.Equals(ActiveDatabaseName, oldAlias, StringComparison.OrdinalIgnoreCase);
            if (!string.Equals(oldAlias, alias, StringComparison.OrdinalIgnoreCase) && File.Exists(ConnectionFile(alias)))
                throw new ArgumentException("A connection named " + alias + " exists");
            RemoveConnection(oldAlias);
            AddConnection(alias, database);
            if (active)
                SetActiveDatabase(alias);
        }
    }

    internal partial class JTXWorkspaceConfiguration
    {
        /// <summary>The connection properties are the row's columns besides id and name; DATABASE is its data file.</summary>
        public IPropertySet ConnectionProperties
        {
            get { return BasicConnectionProperties; }
            set
            {
                object names, values;
                value.GetAllProperties(out names, out values);
                for (int i = 0; i < ((object[])names).Length; i++)
                {
                    string name = (string)((object[])names)[i];
                    Row.SetAttributeValue(name.Equals("DATABASE", StringComparison.OrdinalIgnoreCase) ? "dataFile" : name, Convert.ToString(((object[])values)[i], CultureInfo.InvariantCulture));
                }
            }
        }
        /// <summary>A workspace added to the connection is written to DataWorkspaces when it is first stored (the system workspace never is).</summary>
        void IJTXWorkspaceConfiguration.Store()
        {
            if (Row.Parent == null && DatabaseID != "system")
                Store.AddRow("DataWorkspaces", Row);
        }
    }

    internal partial class JTXUser : IJTXUserConfig
    {
        string IJTXUserConfig.UserName { set { Row.SetAttributeValue("name", value); } }
        public string FirstName { set { Row.SetAttributeValue("firstName", value); } }
        public string LastName { set { Row.SetAttributeValue("lastName", value); } }
        string IJTXUserConfig.FullName { set { Row.SetAttributeValue("fullName", value); } }
        /// <summary>
        /// Does nothing in this stub, because the user setters above write the row at once. In the
        /// library, the changes reach the database only when Store is called.
        /// </summary>
        void IJTXUserConfig.Store() { }
    }

    internal partial class JTXUserGroup : IJTXUserGroup2, IJTXUserGroupConfig2
    {
        public string UID => Name;
        public void AssignPrivilegeToGroup2(object privilegeUID)
        {
            if (!Store.Rows("GroupPrivileges").Any(p => (string)p.Attribute("group") == Name && (string)p.Attribute("privilege") == (string)privilegeUID))
                Store.AddRow("GroupPrivileges", new XElement("Grant", new XAttribute("group", Name), new XAttribute("privilege", privilegeUID)));
        }
        public void RemovePrivilegeFromGroup2(object privilegeUID)
        {
            Store.Rows("GroupPrivileges").Where(p => (string)p.Attribute("group") == Name && (string)p.Attribute("privilege") == (string)privilegeUID).Remove();
        }
    }

    internal partial class JTXPrivilege : IJTXPrivilegeConfig
    {
        public string UID => Name;
        string IJTXPrivilegeConfig.Name { set { Row.SetAttributeValue("name", value); } }
        string IJTXPrivilegeConfig.Description { set { Row.SetAttributeValue("description", value); } }
        void IJTXPrivilegeConfig.Store() { }
    }

    internal partial class JTXActivityType : IJTXActivityTypeConfig
    {
        string IJTXActivityTypeConfig.Name { get { return Name; } set { Row.SetAttributeValue("name", value); } }
        string IJTXActivityTypeConfig.Description { get { return Description; } set { Row.SetAttributeValue("description", value); } }
        string IJTXActivityTypeConfig.Message { get { return Message; } set { Row.SetAttributeValue("message", value); } }
        /// <summary>
        /// Does nothing here: the activity type's name, description and message are in the row as
        /// soon as they are set. In the library, they are saved by Store.
        /// </summary>
        void IJTXActivityTypeConfig.Store() { }
    }

    internal partial class JTXJobType : IJTXJobType4
    {
        public string Description => Get("DESCRIPTION") ?? "";
        public jtxJobTypeState State => (jtxJobTypeState)GetInt("STATE");
        public IJTXWorkflow Workflow { get { XElement w = JTXTables.Find(Data, "JTX_WORKFLOWS", "WORKFLOW_ID", GetInt("WORKFLOW_ID")); return w == null ? null : new JTXWorkflow(Data, w); } }
    }

    internal partial class JTXMap
    {
        public int ID => GetInt("MAP_ID");
        public string Category => Get("CATEGORY") ?? "";
        public string Description => Get("DESCRIPTION") ?? "";
        /// <summary>A map is in use while a job type names it.</summary>
        public bool InUse => JTXTables.Rows(Data, "JTX_JOB_TYPES").Any(r => (int?)r.Attribute("MAP_ID") == ID);
    }

    internal partial class JTXTableRelationship
    {
        public string Name => Get("NAME") ?? TableName;
    }

    internal partial class JTXJobQueryContainer : IJTXJobQueryContainer2
    {
        public IJTXJobQuery GetJobQueryByID(int id)
        {
            XElement row = JTXTables.Rows(Data, "JTX_JOB_QUERIES").FirstOrDefault(r => (int?)r.Attribute("QUERY_ID") == id && (int?)r.Attribute("CONTAINER_ID") == ID);
            return row == null ? null : new JTXJobQuery(Data, row);
        }
    }

    internal partial class JTXAuxContainerConfig
    {
        private string Column(string name, int index) { return Get(name + "_" + index.ToString(CultureInfo.InvariantCulture)) ?? ""; }
        private void Column(string name, int index, object value) { Set(name + "_" + index.ToString(CultureInfo.InvariantCulture), value); }
        public string get_FieldDomainName(int index) { return Column("DOMAIN", index); }
        public object get_DefaultValue(int index) { return Column("DEFAULT", index); }
        public void set_DefaultValue(int index, object value) { Column("DEFAULT", index, value); }
        public string get_Filter(int index) { return Column("FILTER", index); }
        public void set_Filter(int index, string value) { Column("FILTER", index, value); }
        public string get_TableListClass(int index) { return Column("LIST_TABLE", index); }
        public void set_TableListClass(int index, string value) { Column("LIST_TABLE", index, value); }
        public string get_TableListStoreField(int index) { return Column("LIST_STORE", index); }
        public void set_TableListStoreField(int index, string value) { Column("LIST_STORE", index, value); }
        public string get_TableListDisplayField(int index) { return Column("LIST_DISPLAY", index); }
        public void set_TableListDisplayField(int index, string value) { Column("LIST_DISPLAY", index, value); }
    }

    public partial class JTXReplicationNode
    {
        internal event Action Stored;
        public IJTXDatabase Database { get; set; }
        public string DBServer { get; set; }
        public string DBInstance { get; set; }
        public string GDBVersion { get; set; }
        public void Store() { Stored?.Invoke(); }
    }

    /// <summary>A job filter: a row of JTX_JOB_FILTERS (UID, NAME, DESCRIPTION).</summary>
    internal partial class JTXJobFilter : JTXRow, IJTXJobFilter
    {
        public JTXJobFilter(JTXDataStore s, XElement r) : base(s, r) { }
        public string UID => Get("UID");
        public string Name => Get("NAME");
        public string Description => Get("DESCRIPTION") ?? "";
    }

    /// <summary>
    /// A report: a row of JTX_REPORTS (REPORT_ID, GUID, NAME, TITLE, DESCRIPTION, HIERARCHY, VARIABLES); its text is the
    /// report's name and description, where each [variable] of VARIABLES (names split by ';') stands for the value given to it.
    /// </summary>
    internal partial class JTXReport : JTXRow, IJTXReport, IJTXIdentifier, IJTXReportVariables
    {
        private esriSystem.IPropertySet m_values = new esriSystem.PropertySetObject();
        public JTXReport(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("REPORT_ID");
        public string GUID => Get("GUID");
        public string Name => Get("NAME");
        public string Title => Get("TITLE");
        public string Description => Get("DESCRIPTION") ?? "";
        public string Hierarchy => Get("HIERARCHY");
        private string[] Variables => (Get("VARIABLES") ?? "").Split(new[] { ';' }, StringSplitOptions.RemoveEmptyEntries);
        public esriSystem.IPropertySet ReportVariables
        {
            get
            {
                esriSystem.PropertySetObject set = new esriSystem.PropertySetObject();
                foreach (string v in Variables) set.SetProperty(v, m_values.GetProperty(v) ?? "");
                return set;
            }
        }
        public esriSystem.IPropertySet ReportVariableValues { set { m_values = value; } }
        public string GenerateFormattedReport()
        {
            return Variables.Aggregate(Name + Environment.NewLine + Description, (text, v) => text.Replace("[" + v + "]", Convert.ToString(m_values.GetProperty(v))));
        }
    }

    /// <summary>A group's permission on an object: a row of JTX_OBJECT_PERMISSIONS (OBJECT_GUID, GROUP_NAME).</summary>
    internal class JTXObjectPermission : JTXRow, IJTXObjectPermission
    {
        public JTXObjectPermission(JTXDataStore s, XElement r) : base(s, r) { }
        public string ObjectGUID => Get("OBJECT_GUID");
        public string GroupName => Get("GROUP_NAME");
    }

    /// <summary>A workflow: a row of JTX_WORKFLOWS (WORKFLOW_ID, NAME, CATEGORY, DESCRIPTION).</summary>
    internal partial class JTXWorkflow : JTXRow, IJTXWorkflow2
    {
        public JTXWorkflow(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("WORKFLOW_ID");
        public string Name => Get("NAME");
        public string Category => Get("CATEGORY") ?? "";
        public string Description => Get("DESCRIPTION") ?? "";
    }

    /// <summary>A spatial notification rule: a row of JTX_SPAT_NOTIF_RULES (RULE_ID, NAME, DESCRIPTION).</summary>
    internal partial class JTXChangeRule : JTXRow, IJTXChangeRule
    {
        public JTXChangeRule(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => GetInt("RULE_ID");
        public string Name => Get("NAME");
        public string Description => Get("DESCRIPTION") ?? "";
    }
}
