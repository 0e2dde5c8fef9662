// Stand-in for the workflow core (ESRI.ArcGIS.JTX): creating and changing the configuration objects as the
// configuration manager's (046) edit dialogs do: each Create... adds a row to the object's table of the data file (with
// the next free ID), and the ...Config interfaces set its columns. Group members, privileges and job filters are rows
// of GroupMembers, GroupPrivileges and GroupFilters (group, user/privilege/filter).
using System;
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX
{
    public partial interface IJTXConfigurationEdit
    {
        IJTXUserGroup CreateUserGroup();
        IJTXStatus CreateStatus();
        IJTXPriority CreatePriority();
        IJTXHoldType CreateHoldType();
        IJTXJobType CreateJobType();
    }
    public partial interface IJTXConfiguration3
    {
        IJTXJobType CopyJobType(IJTXJobType jobType);
        IJTXWorkflow CreateWorkflow();
        IJTXMap CreateJTXMap();
    }
    public partial interface IJTXConfigurationEdit2 { IJTXTableRelationship AddTableRelationship(string tableName, string linkField); }
    public partial interface IJTXNotificationConfiguration { IJTXNotificationType CreateNotificationType(); }
    public partial interface IJTXJobFilterManager { IJTXJobFilter CreateJobFilter(); }
    public partial interface IJTXReportManager { IJTXReport CreateReport(); }
    public partial interface IJTXSpatialNotificationManager { IJTXChangeRule CreateChangeRule(); }
    public partial interface IJTXUserGroup2 { IJTXPrivilegeSet Privileges { get; } IJTXJobFilterSet JobFilters { get; } }
    public partial interface IJTXAuxContainerConfig2
    {
        jtxExtendedPropertiesDisplayType get_DisplayType(int index);
        void set_DisplayType(int index, jtxExtendedPropertiesDisplayType value);
    }

    public interface IJTXUserGroupConfig
    {
        string Name { set; }
        string Description { set; }
        void AddUser(string userName);
        void RemoveUser(string userName);
        void AddJobFilter(object filterUID);
        void RemoveJobFilter(object filterUID);
        void Store();
    }
    public interface IJTXStatusConfig { string Name { set; } string Description { set; } void Store(); }
    public interface IJTXPriorityConfig { int Value { set; } string Name { set; } string Description { set; } void Store(); }
    public interface IJTXHoldTypeConfig { string Name { set; } void Store(); }
    public interface IJTXJobTypeConfig
    {
        string Name { set; }
        string Category { set; }
        string Description { set; }
        jtxJobTypeState State { set; }
        IJTXWorkflow Workflow { set; }
        IJTXMap JobMap { set; }
        void Store();
    }
    public interface IJTXWorkflowConfig { string Name { set; } string Category { set; } string Description { set; } void Store(); }
    public interface IJTXMapConfig { string Name { set; } string Category { set; } string Description { set; } void StoreFile(string fileName); void Store(); }
    public interface IJTXNotificationTypeConfig { string Type { set; } string SubjectTemplate { set; } }
    public interface IJTXChangeRuleConfig { string Name { set; } string Description { set; } }
    public interface IJTXJobFilterConfig { string Name { set; } string Description { set; } void Store(); }
    public interface IJTXReportConfig { string Name { set; } string Title { set; } string Description { set; } string Hierarchy { set; } void Store(); }
    public interface IJTXTableRelationshipConfig { string Name { set; } esriRelCardinality Cardinality { set; } void Store(); }

    internal partial class JTXConfiguration
    {
        public IJTXUserGroup CreateUserGroup() { return new JTXUserGroup(m_store, m_store.AddRow("Groups", new XElement("Group"))); }
        public IJTXStatus CreateStatus() { return new JTXStatus(m_store, JTXTables.NewRow(m_store, "Statuses", "id")); }
        public IJTXPriority CreatePriority() { return new JTXPriority(m_store, JTXTables.NewRow(m_store, "Priorities", "value")); }
        public IJTXHoldType CreateHoldType() { return new JTXHoldType(m_store, JTXTables.NewRow(m_store, "JTX_HOLD_TYPES", "HOLD_TYPE_ID")); }
        public IJTXJobType CreateJobType() { return new JTXJobType(m_store, JTXTables.NewRow(m_store, "JTX_JOB_TYPES", "JOB_TYPE_ID")); }
        public IJTXWorkflow CreateWorkflow() { return new JTXWorkflow(m_store, JTXTables.NewRow(m_store, "JTX_WORKFLOWS", "WORKFLOW_ID")); }
        public IJTXMap CreateJTXMap() { return new JTXMap(m_store, JTXTables.NewRow(m_store, "JTX_MAPS", "MAP_ID")); }

        /// <summary>The copy has the job type's columns (its workflow among them), under a new ID.</summary>
        public IJTXJobType CopyJobType(IJTXJobType jobType)
        {
            XElement row = JTXTables.NewRow(m_store, "JTX_JOB_TYPES", "JOB_TYPE_ID");
            foreach (XAttribute a in ((JTXJobType)jobType).Row.Attributes().Where(a => a.Name != "JOB_TYPE_ID"))
                row.SetAttributeValue(a.Name, a.Value);
            return new JTXJobType(m_store, row);
        }

        /// <summary>The table's fields are its columns besides OBJECTID and the link field, which holds the job's ID.</summary>
        public IJTXTableRelationship AddTableRelationship(string tableName, string linkField)
        {
            IEnumerable<string> fields = JTXTables.Rows(m_store, tableName).SelectMany(r => r.Attributes()).Select(a => a.Name.LocalName).Distinct()
                .Where(f => f != "OBJECTID" && f != linkField);
            XElement row = new XElement("AuxProps", new XAttribute("TABLE_NAME", tableName), new XAttribute("CARDINALITY", 0),
                new XAttribute("FOREIGN_KEY", linkField), new XAttribute("FIELDS", string.Join(",", fields)));
            JTXTables.Table(m_store, "JTX_AUX_PROPS").Add(row);
            return new JTXTableRelationship(m_store, row);
        }

        public IJTXNotificationType CreateNotificationType()
        {
            return new JTXNotificationType(m_store, m_store.AddRow("NotificationTypes", new XElement("NotificationType", new XAttribute("guid", Guid.NewGuid().ToString("B").ToUpperInvariant()))));
        }

        public IJTXJobFilter CreateJobFilter()
        {
            XElement row = new XElement("Filter", new XAttribute("UID", Guid.NewGuid().ToString("B").ToUpperInvariant()));
            JTXTables.Table(m_store, "JTX_JOB_FILTERS").Add(row);
            return new JTXJobFilter(m_store, row);
        }

        public IJTXReport CreateReport()
        {
            XElement row = JTXTables.NewRow(m_store, "JTX_REPORTS", "REPORT_ID");
            row.SetAttributeValue("GUID", Guid.NewGuid().ToString("B").ToUpperInvariant());
            return new JTXReport(m_store, row);
        }
    }

    public partial class JTXDatabase
    {
        public IJTXChangeRule CreateChangeRule() { return new JTXChangeRule(Store, JTXTables.NewRow(Store, "JTX_SPAT_NOTIF_RULES", "RULE_ID")); }
    }

    internal partial class JTXUserGroup : IJTXUserGroupConfig
    {
        private IEnumerable<XElement> Links(string table) { return Store.Rows(table).Where(r => string.Equals((string)r.Attribute("group"), Name, StringComparison.OrdinalIgnoreCase)); }
        private IEnumerable<XElement> Links(string table, string column, object value) { return Links(table).Where(r => string.Equals((string)r.Attribute(column), Convert.ToString(value), StringComparison.OrdinalIgnoreCase)); }
        private void Link(string table, string column, object value)
        {
            if (!Links(table, column, value).Any())
                Store.AddRow(table, new XElement("Link", new XAttribute(column, value), new XAttribute("group", Name)));
        }

        public IJTXPrivilegeSet Privileges => new JTXPrivilegeSet(Links("GroupPrivileges").Select(p => Store.Find("Privileges", "name", (string)p.Attribute("privilege")))
            .Where(r => r != null).Select(r => (IJTXPrivilege)new JTXPrivilege(Store, r)));
        public IJTXJobFilterSet JobFilters => new JTXJobFilterSet(Links("GroupFilters").Select(f => JTXTables.Find(Store, "JTX_JOB_FILTERS", "UID", (string)f.Attribute("filter")))
            .Where(r => r != null).Select(r => (IJTXJobFilter)new JTXJobFilter(Store, r)));
        string IJTXUserGroupConfig.Name { set { Row.SetAttributeValue("name", value); } }
        string IJTXUserGroupConfig.Description { set { Row.SetAttributeValue("description", value); } }
        public void AddUser(string userName) { Link("GroupMembers", "user", userName); }
        public void RemoveUser(string userName) { Links("GroupMembers", "user", userName).Remove(); }
        public void AddJobFilter(object filterUID) { Link("GroupFilters", "filter", filterUID); }
        public void RemoveJobFilter(object filterUID) { Links("GroupFilters", "filter", filterUID).Remove(); }
        /// <summary>
        /// Does nothing in this stub, because each setter above writes its column into the row as
        /// soon as it is called. In the library, a configuration object keeps its edits until Store
        /// saves them to the database.
        /// </summary>
        void IJTXUserGroupConfig.Store() { }
    }

    internal partial class JTXStatus : IJTXStatusConfig
    {
        string IJTXStatusConfig.Name { set { Row.SetAttributeValue("name", value); } }
        string IJTXStatusConfig.Description { set { Row.SetAttributeValue("description", value); } }
        void IJTXStatusConfig.Store() { }
    }

    internal partial class JTXPriority : IJTXPriorityConfig
    {
        int IJTXPriorityConfig.Value { set { Row.SetAttributeValue("value", value); } }
        string IJTXPriorityConfig.Name { set { Row.SetAttributeValue("name", value); } }
        string IJTXPriorityConfig.Description { set { Row.SetAttributeValue("description", value); } }
        void IJTXPriorityConfig.Store() { }
    }

    internal partial class JTXHoldType : IJTXHoldTypeConfig
    {
        string IJTXHoldTypeConfig.Name { set { Set("HOLD_TYPE_NAME", value); } }
        public void Store() { }
    }

    internal partial class JTXJobType : IJTXJobTypeConfig
    {
        string IJTXJobTypeConfig.Name { set { Set("JOB_TYPE_NAME", value); } }
        string IJTXJobTypeConfig.Category { set { Set("CATEGORY", value); } }
        string IJTXJobTypeConfig.Description { set { Set("DESCRIPTION", value); } }
        jtxJobTypeState IJTXJobTypeConfig.State { set { Set("STATE", (int)value); } }
        IJTXWorkflow IJTXJobTypeConfig.Workflow { set { Set("WORKFLOW_ID", value?.ID); } }
        IJTXMap IJTXJobTypeConfig.JobMap { set { Set("MAP_ID", value?.ID); } }
    }

    internal partial class JTXWorkflow : IJTXWorkflowConfig
    {
        string IJTXWorkflowConfig.Name { set { Set("NAME", value); } }
        string IJTXWorkflowConfig.Category { set { Set("CATEGORY", value); } }
        string IJTXWorkflowConfig.Description { set { Set("DESCRIPTION", value); } }
        /// <summary>
        /// Also does nothing here: the workflow's name, category and description setters have
        /// already changed the row. In the library, they would wait for Store.
        /// </summary>
        public void Store() { }
    }

    internal partial class JTXMap : IJTXMapConfig
    {
        string IJTXMapConfig.Name { set { Set("MAP_NAME", value); } }
        string IJTXMapConfig.Category { set { Set("CATEGORY", value); } }
        string IJTXMapConfig.Description { set { Set("DESCRIPTION", value); } }
        /// <summary>The map's document is the file given (a full path).</summary>
        public void StoreFile(string fileName) { Set("FILE", fileName); }
        public void Store() { }
    }

    internal partial class JTXNotificationType : IJTXNotificationTypeConfig
    {
        /// <summary>The subscribers follow a renamed type.</summary>
        string IJTXNotificationTypeConfig.Type
        {
            set
            {
                foreach (XElement s in Store.Rows("NotificationSubscribers").Where(n => (string)n.Attribute("type") == Type))
                    s.SetAttributeValue("type", value);
                Row.SetAttributeValue("type", value);
            }
        }
        string IJTXNotificationTypeConfig.SubjectTemplate { set { Row.SetAttributeValue("subjectTemplate", value); } }
    }

    internal partial class JTXChangeRule : IJTXChangeRuleConfig
    {
        string IJTXChangeRuleConfig.Name { set { Set("NAME", value); } }
        string IJTXChangeRuleConfig.Description { set { Set("DESCRIPTION", value); } }
    }

    internal partial class JTXJobFilter : IJTXJobFilterConfig
    {
        string IJTXJobFilterConfig.Name { set { Set("NAME", value); } }
        string IJTXJobFilterConfig.Description { set { Set("DESCRIPTION", value); } }
        public void Store() { }
    }

    internal partial class JTXReport : IJTXReportConfig
    {
        string IJTXReportConfig.Name { set { Set("NAME", value); } }
        string IJTXReportConfig.Title { set { Set("TITLE", value); } }
        string IJTXReportConfig.Description { set { Set("DESCRIPTION", value); } }
        string IJTXReportConfig.Hierarchy { set { Set("HIERARCHY", value); } }
        public void Store() { }
    }

    internal partial class JTXTableRelationship : IJTXTableRelationshipConfig
    {
        string IJTXTableRelationshipConfig.Name { set { Set("NAME", value); } }
        esriRelCardinality IJTXTableRelationshipConfig.Cardinality { set { Set("CARDINALITY", (int)value); } }
        public void Store() { }
    }

    internal partial class JTXAuxContainerConfig
    {
        public jtxExtendedPropertiesDisplayType get_DisplayType(int index) { return (jtxExtendedPropertiesDisplayType)(int.TryParse(Column("DISPLAY_TYPE", index), out int t) ? t : 0); }
        public void set_DisplayType(int index, jtxExtendedPropertiesDisplayType value) { Column("DISPLAY_TYPE", index, (int)value); }
    }
}
