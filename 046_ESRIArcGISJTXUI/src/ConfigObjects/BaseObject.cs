using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    /// <summary>
    /// The shared part of every tree object: text, icon, children, context menu and the capability flags that
    /// the objects set, with defaults that they override.
    /// </summary>
    internal abstract class BaseObject : IJTXConfigObject, IJTXConfigObjectSerialize
    {
        protected List<IJTXConfigObject> m_children = new List<IJTXConfigObject>();
        protected string m_text = "";
        protected Image m_icon;
        protected IJTXToolbarGroup m_contextMenu;
        protected bool m_canDelete, m_canCopy;
        /// <summary>The configuration object that copy and export serialize under m_type.</summary>
        protected object m_copyObject;
        protected string m_type = "";
        protected IJTXConfigManagerApplication m_configApp;
        protected IJTXConfigObject m_parent;
        /// <summary>Column headings of the children; none lists them by name.</summary>
        protected List<string> m_childAttributes;

        public virtual Control Control { get { return null; } }

        public virtual void Attach(IJTXConfigManagerApplication configApp, IJTXConfigObject parent)
        {
            m_configApp = configApp;
            m_parent = parent;
        }

        public virtual IJTXToolbarGroup ContextMenu { get { return m_contextMenu; } }
        public virtual bool HasChildren { get { return m_children.Count > 0; } }
        public virtual List<IJTXConfigObject> Children { get { return m_children; } }
        public virtual Image Icon { get { return m_icon; } }
        public virtual string Text { get { return m_text; } }
        public virtual void Invoke() { }
        public virtual void Invoke(List<IJTXConfigObject> selObjs) { Invoke(); }
        public virtual bool CanRename { get { return false; } }
        public virtual void Rename(string newName) { }
        public virtual bool CanDelete { get { return m_canDelete; } }
        public virtual bool CanEdit { get { return true; } }
        public virtual void Delete() { }
        public virtual bool CanCopy { get { return m_canCopy; } }
        public virtual bool CanPaste(List<IJTXConfigObject> objects) { return false; }
        public virtual void Paste(List<IJTXConfigObject> objects) { }
        public virtual bool CanMultiEdit { get { return false; } }

        public virtual List<IJTXConfigAttribute> Attributes
        {
            get { return new List<IJTXConfigAttribute>(new IJTXConfigAttribute[] { new JTXConfigAttribute(Properties.Resources.NameColumn, Text) }); }
        }

        public virtual List<string> ChildAttributeNames { get { return m_childAttributes ?? new List<string>(); } }
        public virtual void Refresh() { }
        public virtual void AfterChildDelete() { }

        /// <summary>The path of texts from the database down, separated by backslashes.</summary>
        public virtual string FullName
        {
            get { return m_parent == null ? Text : m_parent.FullName + @"\" + Text; }
        }

        public string ObjectType { get { return m_type; } }
        public object ConfigObject { get { return m_copyObject; } }

        public virtual bool Serializable { get { return m_canCopy && m_copyObject != null; } }
        public virtual string Serialize() { return Globals.SerializeObject(m_type, m_copyObject); }

        protected void ClearChildren()
        {
            m_children.Clear();
        }

        public void Dispose()
        {
            Dispose(true);
        }

        protected virtual void Dispose(bool disposing) { }
    }

    /// <summary>
    /// A folder of one kind of configuration object in a database: it lists them under the columns
    /// m_childFieldNames and imports exported objects of the kind m_childObjectType.
    /// </summary>
    internal abstract class BaseFolder : BaseObject, IJTXConfigObjectImport
    {
        /// <summary>The database whose objects the folder lists.</summary>
        protected IJTXConfigManagerDatabase g;
        protected string m_childObjectType = "";
        protected string[] m_childFieldNames;
        protected bool m_canImport = true;

        protected BaseFolder(IJTXConfigManagerDatabase database)
        {
            g = database;
            m_contextMenu = new Commands.BasicToolbar("", new IJTXToolbarItem[] { new Commands.AddCommand(), new Commands.ImportObjectCommand(), new Commands.RefreshCommand() }, new bool[] { false, true, true });
        }

        /// <summary>An empty folder still lists its columns.</summary>
        public override bool HasChildren { get { return true; } }

        public override List<string> ChildAttributeNames
        {
            get { return m_childFieldNames == null ? base.ChildAttributeNames : new List<string>(m_childFieldNames); }
        }

        public bool CanImport { get { return m_canImport; } }

        public bool Import(string xmlRep)
        {
            return Globals.ImportObject(g.Database, xmlRep, m_childObjectType, Text);
        }
    }

    /// <summary>A name and value that the list shows in the column of that name.</summary>
    internal class JTXConfigAttribute : IJTXConfigAttribute
    {
        public JTXConfigAttribute(string name, object value)
        {
            Name = name;
            Value = value;
        }

        public string Name { get; private set; }
        public object Value { get; private set; }
    }
}
