// Stand-in for the workflow core's repository: the data of one database, read from the XML data file that a
// connection file names and kept in memory.
//
// Data file: root <JTXData>; one child element per table (Properties, Users, Groups, GroupMembers, Privileges,
// GroupPrivileges, ActivityTypes, Statuses, Priorities, NotificationTypes, NotificationSubscribers, ...); one element
// per row inside it, whose attributes are the columns. Code that needs another table adds its element and reads it
// with Rows(table).
using System.Collections.Generic;
using System.Linq;
using System.Xml.Linq;

namespace ESRI.ArcGIS.JTX
{
    public class JTXDataStore
    {
        public JTXDataStore(string fileName)
        {
            FileName = fileName;
            Document = XDocument.Load(fileName);
        }

        public string FileName { get; }
        public XDocument Document { get; }

        /// <summary>The rows of a table; none when the file has no such table.</summary>
        public IEnumerable<XElement> Rows(string table)
        {
            XElement t = Document.Root.Element(table);
            return t == null ? Enumerable.Empty<XElement>() : t.Elements();
        }

        /// <summary>The first row of a table whose column holds the value (compared without case), or null.</summary>
        public XElement Find(string table, string column, string value)
        {
            return Rows(table).FirstOrDefault(r => string.Equals((string)r.Attribute(column), value, System.StringComparison.OrdinalIgnoreCase));
        }

        /// <summary>Adds a row to a table, creating the table when it is missing.</summary>
        public XElement AddRow(string table, XElement row)
        {
            XElement t = Document.Root.Element(table);
            if (t == null)
                Document.Root.Add(t = new XElement(table));
            t.Add(row);
            return row;
        }
    }

    /// <summary>A set of configuration objects with the index and the Reset/Next cursor the set interfaces declare.</summary>
    internal class JTXList<T> : List<T> where T : class
    {
        private int m_next;
        public JTXList(IEnumerable<T> items) : base(items) { }
        public void Reset() { m_next = 0; }
        public T Next() { return m_next < Count ? this[m_next++] : null; }
    }
    internal class JTXUserSet : JTXList<IJTXUser>, IJTXUserSet { public JTXUserSet(IEnumerable<IJTXUser> i) : base(i) { } }
    internal class JTXUserGroupSet : JTXList<IJTXUserGroup>, IJTXUserGroupSet { public JTXUserGroupSet(IEnumerable<IJTXUserGroup> i) : base(i) { } }
    internal class JTXPrivilegeSet : JTXList<IJTXPrivilege>, IJTXPrivilegeSet { public JTXPrivilegeSet(IEnumerable<IJTXPrivilege> i) : base(i) { } }
    internal class JTXActivityTypeSet : JTXList<IJTXActivityType>, IJTXActivityTypeSet { public JTXActivityTypeSet(IEnumerable<IJTXActivityType> i) : base(i) { } }
    internal class JTXStatusSet : JTXList<IJTXStatus>, IJTXStatusSet { public JTXStatusSet(IEnumerable<IJTXStatus> i) : base(i) { } }
    internal class JTXPrioritySet : JTXList<IJTXPriority>, IJTXPrioritySet { public JTXPrioritySet(IEnumerable<IJTXPriority> i) : base(i) { } }
    internal class JTXNotificationTypeSet : JTXList<IJTXNotificationType>, IJTXNotificationTypeSet { public JTXNotificationTypeSet(IEnumerable<IJTXNotificationType> i) : base(i) { } }

    /// <summary>One row of the data file, read through its column attributes.</summary>
    internal class JTXRecord
    {
        protected readonly JTXDataStore Store;
        internal readonly XElement Row;
        public JTXRecord(JTXDataStore store, XElement row) { Store = store; Row = row; }
        protected string Text(string column) { return (string)Row.Attribute(column); }
        protected int Int(string column) { return (int?)Row.Attribute(column) ?? 0; }
    }

    internal partial class JTXUser : JTXRecord, IJTXUser3
    {
        public JTXUser(JTXDataStore s, XElement r) : base(s, r) { }
        public string UserName => Text("name");
        public string FullName => Text("fullName");
        public bool IsAdministrator { get { return (bool?)Row.Attribute("administrator") ?? false; } set { Row.SetAttributeValue("administrator", value); } }
    }

    internal partial class JTXUserGroup : JTXRecord, IJTXUserGroup
    {
        public JTXUserGroup(JTXDataStore s, XElement r) : base(s, r) { }
        public string Name => Text("name");
        public string Description => Text("description");
        public IJTXUserSet Users => new JTXUserSet(Store.Rows("GroupMembers")
            .Where(m => (string)m.Attribute("group") == Name)
            .Select(m => Store.Find("Users", "name", (string)m.Attribute("user")))
            .Where(u => u != null).Select(u => (IJTXUser)new JTXUser(Store, u)));
    }

    internal partial class JTXPrivilege : JTXRecord, IJTXPrivilege2
    {
        public JTXPrivilege(JTXDataStore s, XElement r) : base(s, r) { }
        public string Name => Text("name");
        public string Description => Text("description");
        public IJTXUserGroupSet UserGroups => new JTXUserGroupSet(Store.Rows("GroupPrivileges")
            .Where(p => (string)p.Attribute("privilege") == Name)
            .Select(p => Store.Find("Groups", "name", (string)p.Attribute("group")))
            .Where(g => g != null).Select(g => (IJTXUserGroup)new JTXUserGroup(Store, g)));
    }

    internal partial class JTXActivityType : JTXRecord, IJTXActivityType
    {
        public JTXActivityType(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => Int("id");
        public string Name => Text("name");
        public string Description => Text("description");
        public string Message => Text("message");
    }

    internal partial class JTXStatus : JTXRecord, IJTXStatus
    {
        public JTXStatus(JTXDataStore s, XElement r) : base(s, r) { }
        public int ID => Int("id");
        public string Name => Text("name");
        public string Description => Text("description");
    }

    internal partial class JTXPriority : JTXRecord, IJTXPriority
    {
        public JTXPriority(JTXDataStore s, XElement r) : base(s, r) { }
        public int Value => Int("value");
        public string Name => Text("name");
        public string Description => Text("description");
    }

    internal partial class JTXNotificationType : JTXRecord, IJTXNotificationType
    {
        public JTXNotificationType(JTXDataStore s, XElement r) : base(s, r) { }
        public string Type => Text("type");
        public string GUID => Text("guid");
        public string SubjectTemplate => Text("subjectTemplate");
        public string[] Subscribers => Store.Rows("NotificationSubscribers")
            .Where(n => (string)n.Attribute("type") == Type).Select(n => (string)n.Attribute("email")).ToArray();
    }

    internal partial class JTXWorkspaceConfiguration : JTXRecord, IJTXWorkspaceConfiguration2
    {
        public JTXWorkspaceConfiguration(JTXDataStore s, XElement r) : base(s, r) { }
        public string DatabaseID => Text("id");
        public string Name { get { return Text("name"); } set { Row.SetAttributeValue("name", value); } }
        public esriSystem.IPropertySet BasicConnectionProperties
        {
            get
            {
                esriSystem.PropertySetObject props = new esriSystem.PropertySetObject();
                foreach (XAttribute a in Row.Attributes().Where(a => a.Name != "id" && a.Name != "name"))
                    props.SetProperty(a.Name.LocalName, a.Value);
                // The workspace factories open the stand-in geodatabase that DATABASE names.
                if (Row.Attribute("dataFile") != null)
                    props.SetProperty("DATABASE", System.IO.Path.Combine(System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(Store.FileName)), (string)Row.Attribute("dataFile")));
                return props;
            }
        }
    }
}
