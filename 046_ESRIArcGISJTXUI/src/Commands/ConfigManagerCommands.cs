/*
 * Defines the Config Manager's toolbar commands and a simple toolbar group. Each command gets the
 * host application through Attach and stores it as IJTXConfigManagerApplication, so Attach must
 * run before Enabled or OnClick is used. Most commands read the host's current tree selection
 * twice: once to report Enabled and again in OnClick, which repeats its own selection checks.
 * Commands that change the configuration (clone, delete, send, rename) end by asking the host to
 * refresh the affected tree node. The connect-by-default flag lives in a per-user registry value,
 * and the export commands write XML text produced by the JTX library to a file the user picks.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using System.Collections.Generic;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Microsoft.Win32;
using System.IO;
using System.Xml.Schema;
using System.ComponentModel.Design;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Toolbar group built from parallel arrays: item i comes from items, and the optional group
    /// and showtext arrays supply that item's flags at the same index. The name doubles as caption
    /// and tooltip, and the group reports itself enabled and visible with no icon.
    /// </summary>
    class BasicToolbar : IJTXToolbarGroup
    {
        string m_name, m_caption, m_tooltip;
        protected IJTXConfigManagerApplication m_configApp;
        protected IJTXToolbarItem[] m_items;
        /// <summary>
        /// Both arrays run parallel to m_items; either may be null or shorter than m_items, and
        /// GetItem then falls back to defaults for the missing entries.
        /// </summary>
        protected bool[]  m_groups, m_showtext = null;

        /// <summary>
        /// With no group or showtext arrays, no item starts a group and every item shows its text.
        /// </summary>
        public BasicToolbar(string name, IJTXToolbarItem[] items) : this(name, items, null, null) { }

        public BasicToolbar(string name, IJTXToolbarItem[] items, bool[] group) : this(name, items, group, null) { }

        /// <summary>
        /// The arrays are stored by reference, as C# assigns arrays, so later changes to the
        /// caller's arrays show through GetItem.
        /// </summary>
        public BasicToolbar(string name, IJTXToolbarItem[] items, bool[] group, bool[] showtext)
        {
            m_name = name;
            m_caption = name;
            m_tooltip = name;
            m_items = items;
            m_groups = group;
            m_showtext = showtext;
        }

        #region JTXToolbarGroup Members

        public int ItemCount
        {
            get { return m_items.Length; }
        }

        /// <summary>
        /// Fills the caller's item definition for one index; an index at or beyond ItemCount
        /// returns with itemDef untouched. Example: with three items and groups {false, true},
        /// index 1 gets StartGroup true and index 2, past the end of groups, gets false; with
        /// showtext null every index gets ShowText true.
        /// </summary>
        public void GetItem(int index, ref IJTXToolbarItemDef itemDef)
        {
            if (index >= m_items.Length) return;

            itemDef.Item = m_items[index];
            if (m_groups != null && index < m_groups.Length)
            {
                itemDef.StartGroup = m_groups[index];
            }
            else
            {
                itemDef.StartGroup = false;
            }

            // Text display defaults to on, the opposite of the group default.
            if (m_showtext != null && index < m_showtext.Length)
                itemDef.ShowText = m_showtext[index];
            else
                itemDef.ShowText = true;

        }

        /// <summary>
        /// Virtual so derived toolbars can add setup; a host object that does not implement
        /// IJTXConfigManagerApplication leaves m_configApp null.
        /// </summary>
        public virtual void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }
        #endregion

        #region ICommandItem Members

        public string Name
        {
            get { return m_name; }
        }

        public string Caption
        {
            get { return m_caption; }
        }

        public string ToolTip
        {
            get { return m_tooltip; }
        }

        public bool Enabled
        {
            get { return true; }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }
        #endregion
    }

    /// <summary>
    /// Duplicates a single selected job query through the database's configuration manager and
    /// refreshes the tree above it.
    /// </summary>
    class CloneJobQuery : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name 
        { 
            get 
            { 
                return Resources.CloneJobQueryName; 
            } 
        }

        public string Caption 
        { 
            get 
            { 
                return Resources.CloneJobQueryCaption; 
            } 
        }

        public string ToolTip 
        {
            get 
            { 
                return Resources.CloneJobQueryTooltip; 
            } 
        }

        public bool Enabled 
        {
            get             
            {
                return CanBeCloned;
            }
        }

        public bool Visible 
        {
            get 
            { 
                return true; 
            } 
        }

        public System.Drawing.Image Icon 
        {
            get { return null; }
        }

        /// <summary>
        /// True only when exactly one node is selected and that node is a query object.
        /// </summary>
        private bool CanBeCloned
        {
            get
            {
                List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
                if (selItems.Count != 1)
                    return false;
                return selItems[0] is IQueryObject;
            }
        }

        /// <summary>
        /// Walks from the selected node to its job query, then to the current database and its
        /// IJTXConfiguration3 view, and returns without changes wherever a null check finds a link
        /// missing.
        /// </summary>
        public void OnClick()
        {
            List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
            if (selItems.Count != 1)
                return;

            IQueryObject queryObject = (IQueryObject)selItems[0];
            if (queryObject == null)
                return;

            IJTXJobQuery jobQuery = queryObject.JobQuery;
            if (jobQuery == null)
                return;

            IJTXDatabase database = m_configApp.GetCurrentDatabase();
            if (database == null)
                return;

            IJTXConfiguration config = database.ConfigurationManager;
            IJTXConfiguration3 config3 = (IJTXConfiguration3)config;
            if (config3 == null)
                return;

            // CopyJobQuery creates the duplicate in the database; a null result means nothing was
            // copied, and no refresh happens.
            IJTXJobQuery copy = config3.CopyJobQuery(jobQuery);

            if (copy != null)
            {
                // The original's parent node is refreshed, the level that holds the query that was
                // copied.
                IJTXConfigObject parent = m_configApp.GetParent(selItems[0]);
                m_configApp.RefreshObject(parent);
            }
        }

        #endregion
    }

    /// <summary>
    /// Duplicates one selected job type by handing it to the frmCopyJobType form, which returns the
    /// new job type.
    /// </summary>
    class CloneJobType : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "CloneJobType"; }
        }

        public string Caption
        {
            get { return Resources.CloneJobTypeCaption; }
        }

        public string ToolTip
        {
            get { return Resources.CloneJobTypeTooltip; }
        }

        public bool Enabled
        {
            get
            {
                return CanBeCloned;
            }
        }
 
        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        /// <summary>
        /// True only for a single selected job type node.
        /// </summary>
        private bool CanBeCloned
        {
            get
            {
                List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
                if (selItems.Count != 1)
                    return false;

                return selItems[0] is IJobTypeObject;
            }
        }

        /// <summary>
        /// Static and internal, so it needs only the application passed in, not an attached button
        /// instance. It needs exactly one selected node. The form's CopyJobType result decides the
        /// refresh: a new job type refreshes the original's parent, and null changes nothing in the
        /// tree.
        /// </summary>
        internal static void CloneCurrentJobType(IJTXConfigManagerApplication configApp)
        {
            List<IJTXConfigObject> selItems = configApp.SelectedObjects;
            if (selItems.Count != 1)
                return;

            IJobTypeObject jtObject = selItems[0] as IJobTypeObject;
            IJTXJobType jobType = jtObject.JobType;
            IJTXDatabase database = configApp.GetCurrentDatabase();

            frmCopyJobType frm = new frmCopyJobType(database);
            IJTXJobType newJobType = frm.CopyJobType(jobType);
            if (newJobType != null)
            {
                IJTXConfigObject parent = configApp.GetParent(selItems[0]);
                configApp.RefreshObject(parent);
            }
        }

        public void OnClick()
        {
            CloneCurrentJobType(m_configApp);
        }

        #endregion
    }

    /// <summary>
    /// Same flow as CloneJobQuery, applied to step types and their CopyStepType call.
    /// </summary>
    class CloneStepType : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return Resources.CloneStepTypeName; }
        }

        public string Caption
        {
            get { return Resources.CloneStepTypeCaption; }
        }

        public string ToolTip
        {
            get { return Resources.CloneStepTypeTooltip; }
        }

        public bool Enabled
        {
            get
            {
                return CanBeCloned;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        /// <summary>
        /// True only when exactly one node is selected and it is a step type object.
        /// </summary>
        private bool CanBeCloned
        {
            get
            {
                List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
                if (selItems.Count != 1)
                    return false;

                return selItems[0] is IStepTypeObject;
            }
        }

        /// <summary>
        /// Follows the chain selection, step type, current database, IJTXConfiguration3, and stops
        /// quietly wherever a null check fails.
        /// </summary>
        public void OnClick()
        {
            List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
            if (selItems.Count != 1)
                return;
             IStepTypeObject stepObject = (IStepTypeObject)selItems[0];
            if (stepObject == null)
                return;

            IJTXStepType stepType = stepObject.StepType;
            if (stepType == null)
                return;

            IJTXDatabase database = m_configApp.GetCurrentDatabase();
            if (database == null)
                return;

            IJTXConfiguration config = database.ConfigurationManager;
            IJTXConfiguration3 config3 = (IJTXConfiguration3)config;
            if (config3 == null)
                return;

            // A non-null copy means a new step type exists, and only then is the original's parent
            // refreshed.
            IJTXStepType copy = config3.CopyStepType(stepType);
            
            if (copy != null)
            {
                IJTXConfigObject parent = m_configApp.GetParent(selItems[0]);
                m_configApp.RefreshObject(parent);
            }
        }

        #endregion
    }

    /// <summary>
    /// Check-state button backed by the ConnectByDefault value under the per-user JTX registry key;
    /// Checked reads the registry fresh on each call.
    /// </summary>
    class ConnectByDefaultCommand : IJTXToolbarStateButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarStateButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "ConnectByDefaultCommand"; }
        }

        public string Caption
        {
            get { return Resources.ConnectToDefaultCaption; }
        }

        public string ToolTip
        {
            get { return Resources.ConnectToDefaultTooltip; }
        }

        public bool Enabled
        {
            get
            {
                return true;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        /// <summary>
        /// Toggles the flag by writing 0 when it currently reads as on and 1 otherwise, so a
        /// missing or unreadable value becomes 1. The key is opened writable and created if it does
        /// not exist yet.
        /// </summary>
        public void OnClick()
        {
            RegistryKey rk = Registry.CurrentUser.OpenSubKey(Constants.CURRENT_USER_JTX_KEY, true);
            if (rk == null)
                rk = Registry.CurrentUser.CreateSubKey(Constants.CURRENT_USER_JTX_KEY);
            rk.SetValue("ConnectByDefault", ConnectByDefault ? 0 : 1);
        }

        public bool Checked
        {
            get { return ConnectByDefault; }
        }

        #endregion

        /// <summary>
        /// Reads the flag. A missing key, a missing value or any exception, such as a stored value
        /// that is not an integer, yields false, and only an integer equal to 1 counts as on.
        /// </summary>
        static internal bool ConnectByDefault
        {
            get
            {
                try
                {
                    RegistryKey rk = Registry.CurrentUser.OpenSubKey(Constants.CURRENT_USER_JTX_KEY);
                    if (rk == null)
                        return false;
                    
                    // Checking the value names first lets an absent value return false before the
                    // integer cast is tried.
                    List<string> keyNames = new List<string>(rk.GetValueNames());
                    if (!keyNames.Contains("ConnectByDefault"))
                        return false;
                    
                    return (int)(rk.GetValue("ConnectByDefault", 0)) == 1;
                }
                catch
                {
                    return false;
                }
            }
        }
    }

    /// <summary>
    /// Opens the connection of a single selected database node.
    /// </summary>
    class ConnectCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "ConnectCommand"; }
        }

        public string Caption
        {
            get { return Resources.ConnectCaption; }
        }

        public string ToolTip
        {
            get { return Resources.ConnectTooltip; }
        }

        public bool Enabled
        {
            get 
            { 
                // The && chain runs the cast only after the type test passes; it enables the
                // button for one DatabaseObject whose database is not yet connected.
                return  (m_configApp.SelectedObjects.Count==1) &&
                        (m_configApp.SelectedObjects[0] is DatabaseObject) &&
                        (!((DatabaseObject)m_configApp.SelectedObjects[0]).Database.Connected);
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        /// <summary>
        /// Enabled is what limits this to an unconnected database; the method itself checks only
        /// that one node is selected.
        /// </summary>
        public void OnClick()
        {
            List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
            if (selItems.Count != 1)
                return;

            IDatabaseObject dataObject = (IDatabaseObject)selItems[0];
            dataObject.Connect();
        }

        #endregion
    }

    /// <summary>
    /// Edits the name and connection settings of a selected database entry.
    /// </summary>
    class ConnectionPropertiesCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "ConnectionPropertiesCommand"; }
        }

        public string Caption
        {
            get { return Resources.PropertiesCaption; }
        }

        public string ToolTip
        {
            get { return Resources.PropertiesTooltip; }
        }

        public bool Enabled
        {
            get 
            { 
                return (m_configApp.SelectedObjects.Count == 1) &&
                    (m_configApp.SelectedObjects[0] is IDatabaseObject);
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        /// <summary>
        /// The current properties are looked up by the database's existing name before the form
        /// opens. Name and props go to the form by ref, and a true result means the user accepted
        /// the edits.
        /// </summary>
        public void OnClick()
        {
            List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
            if (selItems.Count != 1)
                return;

            // The wait cursor covers the connection-manager lookup and the form, and it is reset
            // at the end of the method.
            Cursor.Current = Cursors.WaitCursor;

            IDatabaseObject dataObject = (IDatabaseObject)selItems[0];
            IJTXDatabaseConnectionManager conMgr = new JTXDatabaseConnectionManagerClass();
            IPropertySet props = conMgr.GetBasicConnectionProps(dataObject.Database.Name);

            Forms.frmJTXConnection frm = new Forms.frmJTXConnection();
            string name = dataObject.Database.Name;
            if (frm.EditProperties(ref name, ref props))
            {
                // The node's database takes the edited name, and the host's database list is
                // rebuilt to match.
                dataObject.Database.Name = name;
                m_configApp.RefreshDatabaseList();

                // An open connection is dropped and reopened, then the node is refreshed. A closed
                // database stays closed.
                if (dataObject.IsConnected)
                {
                    dataObject.Disconnect();
                    dataObject.Connect();
                    m_configApp.RefreshObject(selItems[0]);
                }
            }

            Cursor.Current = Cursors.Default;
        }

        #endregion
    }

    /// <summary>
    /// Sends the selected configuration objects to another open database. The caption, which can be
    /// set through IJTXToolbarItemEdit, names the target database.
    /// </summary>
    class CopyCommand : IJTXToolbarButton, IJTXToolbarItemEdit
    {
        IJTXConfigManagerApplication m_configApp;
        /// <summary>
        /// Defaults only; the setters below let the host give each instance its own name, caption
        /// and tooltip.
        /// </summary>
        string m_strName = "SendToCommand";
        string m_strCaption = Resources.SendItemCaption;
        string m_strToolTip = Resources.SendItemTooltip;

        #region JTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return m_strName; }
            set { m_strName = value; }
        }

        public string Caption
        {
            get { return m_strCaption; }
            set { m_strCaption = value; }
        }

        public string ToolTip
        {
            get { return m_strToolTip; }
            set { m_strToolTip = value; }
        }

        /// <summary>
        /// Needs at least one selected node, and every selected node must allow copying; a single
        /// item that cannot be copied disables the command.
        /// </summary>
        public bool Enabled
        {
            get 
            {
                List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
                if (selItems.Count == 0)
                    return false;

                foreach (IJTXConfigObject item in selItems)
                {
                    if (!item.CanCopy) return false;
                }

                return true;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return Resources.EditCopy16; }
        }

        public void OnClick()
        {
            // Get the selected configuration objects
            List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
            if (selItems.Count == 0)
                return;

            // Get the objects as a list of fully-qualified names
            CopyInformation copyInfo = new CopyInformation();
            copyInfo.AddObjects(selItems);

            // Find the configuration objects for the names
            List<IJTXConfigObject> foundObjects = new List<IJTXConfigObject>();
            foreach (string name in copyInfo.ObjectNames)
            {
                // A full name can match several objects, and all of the matches are pasted.
                List<IJTXConfigObject> objs = m_configApp.FindObjectsFromFullName(name);
                foundObjects.AddRange(objs);
            }

            // Find the database object to paste into
            foreach(IJTXConfigManagerDatabase confDb in m_configApp.CurrentDatabases)
            {
                // The first open database whose name equals this command's caption receives the
                // paste. Invoke is called on its node before Paste, and the node is refreshed
                // after it.
                if (confDb.Name == m_strCaption)
                {
                    IJTXConfigObject parent = confDb.DatabaseObject;
                    parent.Invoke();
                    parent.Paste(foundObjects);
                    m_configApp.RefreshObject(parent);
                    break;
                }
            }

            // The completion message follows the loop, so it is shown whether or not a database
            // name matched.
            MessageBox.Show(Resources.SendItemCompleted);
        }

        #endregion
    }

    /// <summary>
    /// Deletes the selected configuration objects after confirmation.
    /// </summary>
    class DeleteCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "DeleteCommand"; }
        }

        public string Caption
        {
            get { return Resources.DeleteCaption; }
        }

        public string ToolTip
        {
            get { return Resources.DeleteTooltip; }
        }

        public bool Enabled
        {
            get 
            {
                return CanBeDeleted;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return Resources.GenericBlackDelete16; }
        }

        /// <summary>
        /// False for an empty selection or when any selected item refuses deletion; the loop keeps
        /// running after a refusal, but the result is already false.
        /// </summary>
        private bool CanBeDeleted
        {
            get
            {
                bool canDelete = true;
                List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
                if (selItems.Count == 0)
                    return false;

                foreach (IJTXConfigObject item in selItems)
                {
                    if (!item.CanDelete)
                    {
                        canDelete = false;
                    }
                }

                return canDelete;
            }
        }

        /// <summary>
        /// Deletes the selection one item at a time and asks before each item until the user picks
        /// Yes to All. Cancel stops the loop, which leaves earlier items deleted and later ones
        /// untouched. Example: with three items, Yes on the first and Yes to All on the second
        /// deletes all three after two prompts, while Cancel on the second deletes only the first.
        /// </summary>
        static internal void DeleteObjects(IJTXConfigManagerApplication configApp)
        {
            // Get the selected items
            List<IJTXConfigObject> selItems = configApp.SelectedObjects;
            if (selItems.Count == 0)
                return;

            // Maintain the same parent object and prompt once for deletion
            IJTXConfigObject parent = null;
            bool promptEachTime = true;

            foreach (IJTXConfigObject item in selItems)
            {
                if (promptEachTime)
                {
                    MessageBoxEx msgBox = new MessageBoxEx();
                    msgBox.Caption = Resources.DeleteCaption;
                    msgBox.Button1 = Resources.Yes;
                    msgBox.Button2 = Resources.YesToAll;
                    msgBox.Question = string.Format(Resources.DelItemConfirm, item.Text);

                    msgBox.ShowDialog();
                    // Any result other than Cancel falls through to the delete; Button2 also turns
                    // off the remaining prompts.
                    if (msgBox.ButtonPressed == MessageBoxEx.MessageBoxExButton.CancelButton)
                        break;
                    else if (msgBox.ButtonPressed == MessageBoxEx.MessageBoxExButton.Button2)
                    {
                        promptEachTime = false;
                    }
                }

                // Only the first deleted item's parent is kept, so one refresh covers the whole
                // batch.
                if (parent == null)
                    parent = configApp.GetParent(item);
                
                item.Delete();
            }

            // Skipped when the first prompt is cancelled, because nothing was deleted. The parent
            // is refreshed before AfterChildDelete is called on it.
            if (parent != null)
            {
                configApp.RefreshObject(parent);
                parent.AfterChildDelete();
            }
        }

        public void OnClick()
        {
            DeleteObjects(m_configApp);
        }

        #endregion
    }

    /// <summary>
    /// Closes the connection of a single selected database node.
    /// </summary>
    class DisconnectCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "DisconnectCommand"; }
        }

        public string Caption
        {
            get { return Resources.DisconnectCaption; }
        }

        public string ToolTip
        {
            get { return Resources.DisconnectTooltip; }
        }

        public bool Enabled
        {
            get 
            { 
                // The mirror of ConnectCommand's test: a single DatabaseObject whose database is
                // currently connected.
                return  (m_configApp.SelectedObjects.Count == 1) &&
                        (m_configApp.SelectedObjects[0] is DatabaseObject) &&
                        (((DatabaseObject)m_configApp.SelectedObjects[0]).Database.Connected);
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        public void OnClick()
        {
            List<IJTXConfigObject> selItems = m_configApp.SelectedObjects;
            if (selItems.Count != 1)
                return;

            IDatabaseObject dataObject = (IDatabaseObject)selItems[0];
            dataObject.Disconnect();
        }

        #endregion
    }

    /// <summary>
    /// Ends the Config Manager through the host's Shutdown.
    /// </summary>
    class ExitCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "ExitCommand"; }
        }

        public string Caption
        {
            get { return Resources.ExitCaption; }
        }

        public string ToolTip
        {
            get { return Resources.ExitTooltip; }
        }

        public bool Enabled
        {
            get 
            {
                return true;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return null; }
        }

        public void OnClick()
        {
            m_configApp.Shutdown();
        }

        #endregion
    }

    /// <summary>
    /// Exports the whole configuration of the current database to an XML file.
    /// </summary>
    class ExportConfigurationCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "ExportConfigurationCommand"; }
        }

        public string Caption
        {
            get { return Resources.ExportConfigCaption; }
        }

        public string ToolTip
        {
            get { return Resources.ExportConfigTooltip; }
        }

        public bool Enabled
        {
            get 
            {
                return IsValidExportConfiguration();
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return Resources.Export16; }
        }

        public void OnClick()
        {
            ExportConfigurationFile();
        }

        #endregion

         /// <summary>
         /// Enabled whenever the host reports a current database.
         /// </summary>
         private bool IsValidExportConfiguration()
        {
            IJTXDatabase jtxDatabase = m_configApp.GetCurrentDatabase();
            return jtxDatabase != null;
        }

        private void InvokeGC()
        {
            GC.Collect();
            GC.WaitForPendingFinalizers();
        }

        /// <summary>
        /// Asks for a file, then has the current database, viewed as IJTXTransfer, produce the
        /// configuration XML. The file is overwritten rather than appended and written as UTF-8,
        /// and a cancelled dialog does nothing.
        /// </summary>
        private void ExportConfigurationFile()
        {
            SaveFileDialog fileDialog = new SaveFileDialog();
            fileDialog.RestoreDirectory = true;
            fileDialog.Filter = Resources.ConfigFilter;
            if (fileDialog.ShowDialog() == DialogResult.OK)
            {
                IJTXDatabase jtxDatabase = m_configApp.GetCurrentDatabase();
                IJTXTransfer jtxTransfer = (IJTXTransfer)jtxDatabase;
                IJTXConfiguration jtxConfig = jtxDatabase.ConfigurationManager;
                string configXml = jtxTransfer.ExportConfiguration();

                TextWriter textWriter = new StreamWriter(fileDialog.FileName, false, System.Text.Encoding.UTF8);
                textWriter.Write(configXml);
                textWriter.Close();

                MessageBox.Show(Resources.ExportCompleted, Resources.Export, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }
    }

    /// <summary>
    /// Writes one selected object's own XML to a file; the name, caption and tooltip can be
    /// replaced per instance through IJTXToolbarItemEdit.
    /// </summary>
    class ExportObjectCommand : IJTXToolbarButton, IJTXToolbarItemEdit
    {
        IJTXConfigManagerApplication m_configApp;
        string m_strName = "ExportObjectCommand";
        string m_strCaption = Resources.Export;
        string m_strToolTip = Resources.ExportTooltip;

        #region ICommandItem Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return m_strName; }
            set { m_strName = value; }
        }

        public string Caption
        {
            get { return m_strCaption; }
            set { m_strCaption = value; }
        }

        public string ToolTip
        {
            get { return m_strToolTip; }
            set { m_strToolTip = value; }
        }

        public bool Enabled
        {
            get 
            {
                // Requires one selected node that implements IJTXConfigObjectSerialize and reports
                // itself serializable; the && order keeps the cast behind the type test.
                return  (m_configApp.SelectedObjects.Count == 1) &&
                        (m_configApp.SelectedObjects[0] is IJTXConfigObjectSerialize) &&
                        ((IJTXConfigObjectSerialize)m_configApp.SelectedObjects[0]).Serializable;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return Resources.Export16; }
        }

        public void OnClick()
        {
            SaveFileDialog fileDialog = new SaveFileDialog();
            fileDialog.RestoreDirectory = true;
            fileDialog.Filter = Resources.ConfigFilter;
            if (fileDialog.ShowDialog() == DialogResult.OK)
            {
                // The method relies on Enabled's checks, so the first selected object is the one
                // exported.
                IJTXConfigObjectSerialize configItem = m_configApp.SelectedObjects[0] as IJTXConfigObjectSerialize;
                string configXml = configItem.Serialize();

                // Same output handling as the full export: the file is overwritten and written as
                // UTF-8.
                TextWriter textWriter = new StreamWriter(fileDialog.FileName, false, System.Text.Encoding.UTF8);
                textWriter.Write(configXml);
                textWriter.Close();

                MessageBox.Show(Resources.ExportCompleted, Resources.Export, MessageBoxButtons.OK, MessageBoxIcon.Information);
            }
        }
        #endregion
    }

    /// <summary>
    /// Opens the application's help through JTXUtilities and is always enabled.
    /// </summary>
    class HelpCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        #region IJTXToolbarButton Members

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "HelpCommand"; }
        }

        public string Caption
        {
            get { return Resources.HelpCaption; }
        }

        public string ToolTip
        {
            get { return Resources.HelpTooltip; }
        }

        public bool Enabled
        {
            get { return true; }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get { return Resources.HelpSystem16; }
        }

        public void OnClick()
        {
            JTXUtilities.InvokeHelp();            
        }

        #endregion
    }
}
