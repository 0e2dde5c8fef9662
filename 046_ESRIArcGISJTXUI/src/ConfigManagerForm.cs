using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Text;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using JTX = ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.esriSystem;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinListView;
using Infragistics.Win.UltraWinTree;
using System.IO;
using Array = System.Array;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// This is the main form for the WMX Configuration Manager.  It contains the methods for displaying
    /// the tree view and list view and handling the menus and interaction with the user.  This form also
    /// contains the methods to initialize the datbase objects in the tree.
    /// </summary>
    internal class ConfigManagerForm : Form, IJTXConfigManagerApplication
    { 
        #region variables  

        private Infragistics.Win.UltraWinTree.AfterNodeSelectEventHandler m_trvAfterSelect;

        private bool m_bShowInfraCustomize = false;

        private Dictionary<Image, string> m_images = new Dictionary<Image, string>();

        private List<IJTXConfigManagerDatabase> m_databases = new List<IJTXConfigManagerDatabase>();

        private Dictionary<string, IJTXToolbarItemDef> m_commandMap = new Dictionary<string, IJTXToolbarItemDef>();

        private List<KeyValuePair<KeyPairing, IJTXToolbarButton>> m_keyShortcuts = new List<KeyValuePair<KeyPairing, IJTXToolbarButton>>();

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Panel pnlMain;
        private System.Windows.Forms.StatusStrip statusStripMain;
        private Infragistics.Win.UltraWinTree.UltraTree trvObjects;
        private System.Windows.Forms.Splitter splitter1;
        private Infragistics.Win.UltraWinListView.UltraListView lvwProperties;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsManager toolbarMan;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _ConfigManagerForm_Toolbars_Dock_Area_Left;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _ConfigManagerForm_Toolbars_Dock_Area_Right;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _ConfigManagerForm_Toolbars_Dock_Area_Top;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _ConfigManagerForm_Toolbars_Dock_Area_Bottom;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel1;
        private System.Windows.Forms.ToolStripStatusLabel toolStripStatusLabel2;

        /// <summary>
        /// Describes one keyboard shortcut: the modifier state and key that must be pressed to run
        /// a toolbar button.
        /// </summary>
        private class KeyPairing
        {
            public bool Control;
            public bool Shift;
            public bool Alt;
            public Keys Key;
            public IJTXToolbarButton ToolbarButton;

            public KeyPairing(bool control, bool shift, bool alt, Keys key)
            {
                this.Control = control;
                this.Shift = shift;
                this.Alt = alt;
                this.Key = key;
            }

            /// <summary>
            /// Every modifier flag and the key code must all be equal. An extra modifier held down
            /// means no match.
            /// </summary>
            public bool Matches(KeyEventArgs args)
            {
                if (args.Control == this.Control && args.Shift == this.Shift
                    && args.Alt == this.Alt && args.KeyCode == this.Key)
                {
                    return true;
                }
                return false;
            }
        }

        private LicenseTimer m_pLicenseTimer = null;

        #endregion

        #region initialization

        /// <summary>
        /// Main form constructor
        /// </summary>
        public ConfigManagerForm()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Imports the package given by /importpackage into the active database, for an administrator who confirms it;
        /// always false, so that the program ends.
        /// </summary>
        private bool ImportPackage(string package)
        {
            JTX.IJTXDatabase db = null;

            try
            {
                string extension = System.IO.Path.GetExtension(package);

                // The extension is checked before existence, so a wrong file type reports a
                // type error even if the file is missing.
                if (!extension.Equals(Constants.WORKFLOW_MGR_PKG_EXT, StringComparison.OrdinalIgnoreCase))
                {
                    MessageBox.Show(Resources.InputMustBePackage, Resources.JTXConfigMan, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }
                else if (!System.IO.File.Exists(package))
                {
                    MessageBox.Show(string.Format(Resources.PackageNotFound, package), Resources.JTXConfigMan, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }

                // Ensure that the user is an admin.
                JTX.IJTXDatabaseManager pDbMgr = new JTX.JTXDatabaseManagerClass();
                // Imports use the active database, not one chosen in the tree.
                db = pDbMgr.GetActiveDatabase(false);

                // Initialize config cache. Cache will be needed later when exporting the package
                ConfigurationCache.InitializeCache(db);

                JTX.IJTXUser3 user = ConfigurationCache.GetCurrentJTXUser() as JTX.IJTXUser3;
                if (user == null || !user.IsAdministrator)
                {
                    MessageBox.Show(Resources.UserIsNotAdmin, Resources.JTXConfigMan, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    return false;
                }

                DialogResult dlgResult = MessageBox.Show(string.Format(Resources.ConfirmPackageImport, package, db.Alias), Resources.JTXConfigMan, MessageBoxButtons.YesNo);
                if (dlgResult == DialogResult.No)
                {
                    return false;
                }

                WorkflowManagerPackage pkg = new WorkflowManagerPackage();
                pkg.ImportToDatabase(package, db);

                // The import log path comes from the local settings, so the message can tell
                // the user where the log is.
                string logPath = ((JTX.IJTXLocalSettings)db.ConfigurationManager).LogPath;

                MessageBox.Show(string.Format(Resources.ImportCompleted, logPath), Resources.JTXConfigMan);
                // Returns false even when the import succeeds. Main then skips
                // Application.Run, and the process ends after the import without opening the
                // window.
                return false;
            }
            catch (Exception e)
            {
                MessageBox.Show(Resources.ImportPkgError, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                if (db != null)
                {
                    db.LogMessage(3, 500, "Could not import package " + package + " due to " + e.Message);
                }

                return false;
            }
        }

        /// <summary>
        /// Second-phase of constructor used during package imports
        /// Checks for command line arguments and no argument perform the login checks and display the splash screen
        /// </summary>
        /// <param name="args"></param>
        /// <returns></returns>
        private bool Initialize(string[] args)
        {
            // Make sure we are using the correct icon; it seems not to be set correctly in the primary constructor.
            this.Icon = ESRI.ArcGIS.JTXUI.Properties.Resources.JTX_Config_Manager;

            if (!Licensing.LicenseCheck())
            {
                return(false);
            }

            // GetArgument works on an object array passed by reference, so the string arguments
            // are copied into one.
            object[] arguments = Array.ConvertAll<string, object>(args, (s => s));
            string package = "";

            // Check for /importpackage. If so, call the workflow mgr package
            // object to import the package and then end execution of the
            // config manager.
            if (StepUtilities.GetArgument(ref arguments, "importpackage", true, out package))
            {
                return ImportPackage(package);
            }
            else
            {

                // Add a timer to monitor license, if the license is not
                // present for 1 hour, we need to shutdown the WMX.
                this.m_pLicenseTimer = new LicenseTimer();
                // The licence timer calls Shutdown to close the form when the licence has been
                // absent too long.
                this.m_pLicenseTimer.ShutdownCallback += new ShutdownCallbackHandler(Shutdown);
                // The licence is checked every 2 × 60 × 1000 = 120000 ms.
                this.m_pLicenseTimer.Interval = 2 * 60 * 1000; // check every 2 minutes
                this.m_pLicenseTimer.Enabled = true;

                this.m_bShowInfraCustomize = JTXUtilities.GetShowInfragisticsCustomize();
                if (!this.m_bShowInfraCustomize)
                {
                    toolbarMan.ToolbarSettings.AllowCustomize = Infragistics.Win.DefaultableBoolean.False;
                    // Cancelling the toolbar list dropdown removes the right-click customize menu
                    // when customizing is turned off.
                    toolbarMan.BeforeToolbarListDropdown += new BeforeToolbarListDropdownEventHandler(toolbarMan_BeforeToolbarListDropdown);
                }

                MainSplash splash = new MainSplash();

                try
                {
                    splash.ProgressMin = 1;
                    splash.ProgressMax = 15;

                    splash.Update();
                    splash.SetBitmap(Resources.WMX_Config_Splash);
                    splash.SetCaption(Resources.Administrator);
                    splash.Show();

                    splash.ProgressValue = 0;
                    splash.ProgressCaption = Resources.Connecting;
                    splash.Refresh();

                    this.trvObjects.MouseDoubleClick += new MouseEventHandler(trvObjects_MouseDoubleClick);
                    this.m_trvAfterSelect = new AfterNodeSelectEventHandler(trvObjects_AfterSelect);
                    this.trvObjects.AfterSelect += this.m_trvAfterSelect;
                    this.trvObjects.MouseDown += new MouseEventHandler(trvObjects_MouseDown);

                    this.lvwProperties.ItemDoubleClick += new ItemDoubleClickEventHandler(lvwProperties_ItemDoubleClick);
                    this.lvwProperties.MouseDown += new MouseEventHandler(lvwProperties_MouseDown);

                    this.SetupMenusToolbars();

                    AddShortcuts();

                    this.InitializeDatabaseObjects();

                    // Connect to the default database if the option is selected.
                    if (ESRI.ArcGIS.JTXUI.Commands.ConnectByDefaultCommand.ConnectByDefault)
                    {
                        ConnectToDefault();
                    }
                }
                catch (Exception e)
                {
                    System.Windows.Forms.MessageBox.Show(e.Message);
                    // Any startup failure is shown and stops the application from running.
                    return false;
                }
                finally
                {
                    // The splash is hidden in finally, so it also goes away when startup fails and
                    // Initialize returns false.
                    splash.Hide();
                }
            }

            return true;
        }

        /// <summary>
        /// This event prevents the menu customization context menu from appearing when right clicking on the toolbar
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        void toolbarMan_BeforeToolbarListDropdown(object sender, BeforeToolbarListDropdownEventArgs e)
        {
            e.Cancel = true;
        }

        /// <summary>
        /// Selects the clicked item in the listview when the context menu is displayed
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        void lvwProperties_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                UltraListViewItem item = lvwProperties.ItemFromPoint(e.X, e.Y);
                if (item != null)
                {
                    // Right-clicking an already selected item keeps a multiple selection, so
                    // context commands act on all selected items.
                    if(!lvwProperties.SelectedItems.Contains(item))
                    {
                        lvwProperties.SelectedItems.Clear();
                        lvwProperties.SelectedItems.Add(item);
                    }
                }
                else
                {
                    // Right-clicking empty space clears the selection, so the context menu falls
                    // back to the tree selection.
                    lvwProperties.SelectedItems.Clear();
                }
            }
        }

        /// <summary>
        /// Add keyboard shortcuts
        /// </summary>
        private void AddShortcuts()
        {
            // add any keyboard shortcuts here
            AddShortcut(new KeyPairing(false, false, false, Keys.Delete), new ESRI.ArcGIS.JTXUI.Commands.DeleteCommand());
        }

        /// <summary>
        /// Attach a toolbar button to a key pair
        /// </summary>
        /// <param name="keyPairing"></param>
        /// <param name="toolbarButton"></param>
        private void AddShortcut(KeyPairing keyPairing, IJTXToolbarButton toolbarButton)
        {
            // Shortcut buttons are attached to the form like menu commands, so Enabled and OnClick
            // can use the current selection.
            toolbarButton.Attach(this);

            m_keyShortcuts.Add(new KeyValuePair<KeyPairing,IJTXToolbarButton>(keyPairing, toolbarButton));
        }

        /// <summary>
        /// Setup all of the menus and toolbars and place them on the form.
        /// </summary>
        private void SetupMenusToolbars()
        {
            // The "MainMenu" key is used later to reach the shared context menu tool.
            UltraToolbar MainMenuToolbar = toolbarMan.Toolbars.AddToolbar("MainMenu");
            MainMenuToolbar.IsMainMenuBar = true;
            MainMenuToolbar.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
            MainMenuToolbar.DockedRow = 0;
            if (!this.m_bShowInfraCustomize)
            {
                MainMenuToolbar.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.False;
            }

            this.AddMenu(MainMenuToolbar,
                new ESRI.ArcGIS.JTXUI.Commands.BasicToolbar(Resources.MainMenuFile,
                    new IJTXToolbarItem[]{new ESRI.ArcGIS.JTXUI.Commands.AddConnectionCommand(), new ESRI.ArcGIS.JTXUI.Commands.LoginAGOL(), new ESRI.ArcGIS.JTXUI.Commands.ExitCommand()},
                    new bool[] { false, true, true }));

            this.AddMenu(MainMenuToolbar, new ESRI.ArcGIS.JTXUI.Commands.ImportExportMenu());

            this.AddMenu(MainMenuToolbar,
                new ESRI.ArcGIS.JTXUI.Commands.BasicToolbar(Resources.MainMenuSettings,
                    new IJTXToolbarItem[]{new ESRI.ArcGIS.JTXUI.Commands.SystemSettingsCommand(), new ESRI.ArcGIS.JTXUI.Commands.ConnectByDefaultCommand()}));

            this.AddMenu(MainMenuToolbar,
                new ESRI.ArcGIS.JTXUI.Commands.BasicToolbar(Resources.MainMenuHelp,
                    new IJTXToolbarItem[] { new ESRI.ArcGIS.JTXUI.Commands.HelpCommand(),
                        new ESRI.ArcGIS.JTXUI.Commands.AboutCommand() },
                    new bool[] { false, true }));

            // Add the add connection command to the main toolbar
            this.AddToolbar(new ESRI.ArcGIS.JTXUI.Commands.BasicToolbar("Settings",
                new IJTXToolbarItem[] { new ESRI.ArcGIS.JTXUI.Commands.AddConnectionCommand() }));

            PopupMenuTool ctxMenu = new PopupMenuTool("ContextMenu");
            // The context menu tool is hidden but added to the main menu. This lets it be found
            // through Toolbars["MainMenu"].Tools["ContextMenu"] while never being shown there.
            ctxMenu.SharedProps.Visible = false;
            toolbarMan.Tools.Add(ctxMenu);
            MainMenuToolbar.Tools.AddTool("ContextMenu");

            // Set the context menu for the listview
            this.toolbarMan.SetContextMenuUltra(this.trvObjects, "ContextMenu");
            // Tree and list share one context menu. Its contents are rebuilt on each dropdown from
            // whichever object is selected.
            this.toolbarMan.SetContextMenuUltra(this.lvwProperties, "ContextMenu");
            
            this.toolbarMan.BeforeToolDropdown += new BeforeToolDropdownEventHandler(toolbarMan_BeforeToolDropdown);
        }


        /// <summary>
        /// The context menu is loaed dynamically on this event.  This is where we determine
        /// what commands to display based on the selected object's context menu(s).
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        void toolbarMan_BeforeToolDropdown(object sender, BeforeToolDropdownEventArgs e)
        {
            // Dropdowns are allowed by default. Only the shared context menu is cancelled, further
            // down, when no menu applies.
            e.Cancel = false;

            // If this isn't the context menu(for a submenu) then we need to check the 
            // current status of the toggle command( if it is a toggle command ),
            // the item may have a state that should be displayed.
            if (e.Tool.Key != "ContextMenu")
            {
                // If it is a popup menu tool(that is a submenu), the loop through the 
                // items in the submenu and check for any that need to change state.
                if (e.Tool is PopupMenuTool)
                {
                    PopupMenuTool popupTool = e.Tool as PopupMenuTool;

                    // Submenu captions, icons, enabled state and check state are refreshed from
                    // their commands each time the menu opens.
                    foreach (ToolBase tb in popupTool.Tools)
                    {
                        if (tb is ButtonTool || tb is StateButtonTool)
                        {
                            ToolBase btnTool = tb;
                            if (m_commandMap.ContainsKey(btnTool.Key))
                            {
                                IJTXToolbarItemDef toolDef = m_commandMap[btnTool.Key];

                                if (toolDef.Item is IJTXToolbarStateButton)
                                {
                                    // Toolbar events are switched off while the check state is
                                    // synced from the command. Without this, setting Checked could
                                    // raise a click and run the state command a second time as a
                                    // side effect of opening the menu.
                                    this.toolbarMan.EventManager.AllEventsEnabled = false;

                                    ((StateButtonTool)(object)btnTool).Checked = ((IJTXToolbarStateButton)toolDef.Item).Checked;

                                    // Events must be turned back on before leaving the loop.
                                    // Otherwise every later menu click and shortcut on the toolbar
                                    // manager would be ignored.
                                    this.toolbarMan.EventManager.AllEventsEnabled = true;
                                }

                                btnTool.SharedProps.Caption = toolDef.Item.Caption;
                                Infragistics.Win.Appearance app = new Infragistics.Win.Appearance();
                                app.Image = toolDef.Item.Icon;

                                btnTool.SharedProps.AppearancesSmall.Appearance = app;

                                btnTool.SharedProps.Enabled = toolDef.Item.Enabled;
                            }
                        }
                    }
                }
                return;
            }

            // If a list item is selected, use it to determine the context menu to display.  This gives precedence
            // to the list view items.
            if (this.lvwProperties.SelectedItems.Count > 0 && !this.trvObjects.Focused)
            {
                IJTXConfigObject configObj = (IJTXConfigObject)this.lvwProperties.SelectedItems[0].Tag;

                if (configObj.ContextMenu != null)
                {
                    // The same popup tool is reused for every selection and filled with the
                    // selected list item's menu.
                    LoadContextMenu((PopupMenuTool)this.toolbarMan.Toolbars["MainMenu"].Tools["ContextMenu"], configObj.ContextMenu);
                    return;
                }
            }
            // Otherwise use the tree view.
            else if (this.trvObjects.SelectedNodes.Count > 0 && this.trvObjects.SelectedNodes[0] != null)
            {
                IJTXConfigObject treeObj = (IJTXConfigObject)this.trvObjects.SelectedNodes[0].Tag;
                if (treeObj.ContextMenu != null)
                {
                    LoadContextMenu((PopupMenuTool)this.toolbarMan.Toolbars["MainMenu"].Tools["ContextMenu"], treeObj.ContextMenu);
                    Console.WriteLine("Here");
                    return; 
                }
            }

            // Nothing selected has a context menu, so no empty popup is shown.
            e.Cancel = true;
        }

        /// <summary>
        /// Deselect the parent tree item when a list object is clicked.  This allows us to keep track of what object in the tree, and
        /// corresponding child in the list view has been clicked.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void lvwProperties_ItemSelectionChanged(object sender, ItemSelectionChangedEventArgs e)
        {
            try
            {
                if (this.trvObjects.SelectedNodes.Count > 0
                    && this.trvObjects.SelectedNodes[0].Nodes.Count == 0
                    && this.lvwProperties.SelectedItems.Count > 0)
                {
                    // Remove the event to stop recursion
                    this.trvObjects.AfterSelect -= this.m_trvAfterSelect;

                    // AfterSelect is detached around this change, so selecting the parent does not
                    // call RefreshListView. That call would rebuild the list and drop the item
                    // just selected.
                    UltraTreeNode parent = this.trvObjects.SelectedNodes[0].Parent;
                    if (parent != null)
                    {
                        // Select parent node here since we need to keep track of what object
                        // in the tree was clicked and the corresponding child in the list view.
                        parent.Selected = true;
                    }

                    // Add this back after
                    this.trvObjects.AfterSelect += this.m_trvAfterSelect;
                }
            }
            catch { }
        }

        /// <summary>
        /// Refresh the listview when the tree selection is changed.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void trvObjects_AfterSelect(object sender, Infragistics.Win.UltraWinTree.SelectEventArgs e)
        {
            RefreshListView();
        }

        /// <summary>
        /// Refresh the listview or run the doubleclick command when one of the objects is double-clicked in the tree.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void trvObjects_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            UltraTreeNode node = trvObjects.GetNodeFromPoint(e.X, e.Y);
            if (node != null)
            {
                IJTXConfigObject configObj = (IJTXConfigObject)node.Tag;

                // If the object doesn't have any children, then run the object's doubleclick method if there is one.
                if (configObj.Children == null || configObj.Children.Count == 0)
                {
                    // Get current cursor
                    Cursor currentCursor = Cursor.Current;

                    try
                    {
                        // Change the cursor to wait
                        Cursor.Current = Cursors.WaitCursor;

                        configObj.Invoke();
                    }
                    catch (Exception e1)
                    {
                        MessageBox.Show(e1.Message, string.Format(Resources.ErrorOpeningObject, configObj.Text), MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                    finally
                    {
                        // Reset cursor
                        Cursor.Current = currentCursor;
                    }
                }
            }
        }

        /// <summary>
        /// Add a main menu to the toolbar.  This method adds the command group to a ToolBarManager, and then adds it to the menu.
        /// </summary>
        /// <param name="toolbar">Toolbar to add menu to</param>
        /// <param name="toolbarGroup">Group of commands to add to the menu</param>
        private void AddMenu(UltraToolbar toolbar, IJTXToolbarGroup toolbarGroup)
        {
            ToolStripMenuItem mnu = new ToolStripMenuItem(toolbarGroup.Name);

            PopupMenuTool popMenuTool = new PopupMenuTool(toolbarGroup.Name);
            popMenuTool.SharedProps.Caption = toolbarGroup.Name;
            popMenuTool.SharedProps.Visible = true;
            toolbarMan.Tools.Add(popMenuTool);
            toolbar.Tools.AddTool(toolbarGroup.Name);

            AddCommands(toolbarGroup, popMenuTool.Tools);
        }

        /// <summary>
        /// Add the commands in an IJTXToolbarGroup to a list of tools.  This is used to add menus, toolbars, or context menus.
        /// </summary>
        /// <param name="toolbarGroup">The source commands</param>
        /// <param name="tools">The destination tools collection</param>
        private void AddCommands(IJTXToolbarGroup toolbarGroup, ToolsCollection tools)
        {
            // Loop through the items in the group adding them to the menu strip at each subsequent level 
            for (int i = 0; i < toolbarGroup.ItemCount; i++)
            {
                IJTXToolbarItemDef item = new JTXConfigToolbarItemDef();
                toolbarGroup.GetItem(i, ref item);

                // Each tool gets a fresh GUID key, so rebuilding the same group (as the context
                // menu does) never collides with an existing key in the toolbar manager. The key
                // links the tool to its definition in m_commandMap.
                string sKey = Guid.NewGuid().ToString("b");

                ToolBase curTool = null;
                if(item.Item is IJTXToolbarGroup)
                {
                    curTool = new PopupMenuTool(sKey);
                }
                else if (item.Item is IJTXToolbarStateButton)
                {
                    curTool = new StateButtonTool(sKey);
                    ((StateButtonTool)curTool).MenuDisplayStyle = StateButtonMenuDisplayStyle.DisplayToolImage;
                }
                else if (item.Item is IJTXToolbarButton)
                {
                    curTool = new ButtonTool(sKey);
                }

                // Each command is attached to the form before its Caption, Icon and Enabled are
                // read.
                item.Item.Attach(this);

                curTool.SharedProps.Caption = item.Item.Caption;
                curTool.SharedProps.ToolTipText = item.Item.ToolTip;
                curTool.Tag = item;

                if (item.Item.Icon != null)
                {
                    Infragistics.Win.Appearance app = new Infragistics.Win.Appearance();
                    app.Image = item.Item.Icon;

                    curTool.SharedProps.AppearancesSmall.Appearance = app;
                }

                // Set the enabled state of the tool.
                curTool.SharedProps.Enabled = item.Item.Enabled;

                // Only items flagged ShowText show their caption next to the image.
                if (item.ShowText)
                {
                    curTool.SharedProps.DisplayStyle = ToolDisplayStyle.ImageAndText;
                }

                // Add the tool to the toolbars manager and to the destination tools collection.
                toolbarMan.Tools.Add(curTool);
                ToolBase t = tools.AddTool(sKey);

                // Start a new group if required.
                t.InstanceProps.IsFirstInGroup = item.StartGroup;

                // Add the tool to the map so we can reference it while displaying the context menu.
                if (m_commandMap.ContainsKey(sKey))
                {
                    m_commandMap.Remove(sKey);
                }
                // m_commandMap is the only route from a clicked tool key back to its command. Both
                // ToolClick and submenu state refresh look tools up here, so a tool added without
                // a map entry does nothing when clicked.
                m_commandMap.Add(sKey, item);
                
                // If this is a submenu, call this method again to add the subitems to the menu
                if (item.Item is IJTXToolbarGroup)
                {
                    // Nested groups recurse, so submenus of any depth are built with the same key
                    // and map rules.
                    AddCommands((IJTXToolbarGroup)item.Item, ((PopupMenuTool)curTool).Tools);
                }
            }
        }

        /// <summary>
        /// Add a toolbar, which is really a standalone menu widget, to the form.
        /// </summary>
        /// <param name="toolbarGroup">Group of commands to place in the toolbar</param>
        private void AddToolbar(IJTXToolbarGroup toolbarGroup)
        {
            UltraToolbar tb = toolbarMan.Toolbars.AddToolbar(toolbarGroup.Name);
            if (!this.m_bShowInfraCustomize)
            {
                tb.Settings.AllowCustomize = Infragistics.Win.DefaultableBoolean.False;
            }
            tb.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;

            AddCommands(toolbarGroup, tb.Tools);
        }

        /// <summary>
        /// Loads new menu items into the popup menu for the "right-click" up menu.
        /// </summary>
        /// <param name="popupMenu">Context Menu Popup menu</param>
        /// <param name="toolbarGroup">Menu group</param>
        private void LoadContextMenu(PopupMenuTool popupMenu, IJTXToolbarGroup toolbarGroup)
        {
            // Clear the menu items.
            popupMenu.Tools.Clear();

            // The context menu is cleared and rebuilt on every open, so it always reflects the
            // current selection.
            AddCommands(toolbarGroup, popupMenu.Tools);
        }


        /// <summary>
        /// Details method for the list view control double-click event
        /// This method runs the command associated with the double click for the
        /// current list view item.
        /// </summary>
        /// <param name="sender"></param>
        /// <param name="e"></param>
        private void lvwProperties_ItemDoubleClick(object sender, EventArgs e)
        {
            if (this.lvwProperties.SelectedItems.Count == 0)
            {
                return;
            }

            IJTXConfigObject configObj = (IJTXConfigObject)this.lvwProperties.SelectedItems[0].Tag;
            if (configObj != null)
            {
                // If the item doesn't have children, run the double-click action.
                if (configObj.Children == null || configObj.Children.Count == 0)
                {
                    // Get current cursor
                    Cursor currentCursor = Cursor.Current;

                    try
                    {
                        // Change the cursor to wait
                        Cursor.Current = Cursors.WaitCursor;

                        configObj.Invoke();
                    }
                    catch (Exception e1)
                    {
                        MessageBox.Show(e1.Message, string.Format(Resources.ErrorOpeningObject, configObj.Text), MessageBoxButtons.OK, MessageBoxIcon.Error);
                    }
                    finally
                    {
                        // Reset cursor
                        Cursor.Current = currentCursor;
                    }
                }
                // Otherwise find that node in the tree and select it.  This mimics
                // the previous behavior from 10.0, where double-clicking on somewhere 
                // in the property list selected / expanded the corresponding item in the tree.
                else
                {
                    // Searches only below the currently selected tree node. This relies on the
                    // list showing that node's children, as RefreshListView arranges.
                    UltraTreeNode trvNode = FindNode(trvObjects.SelectedNodes[0].Nodes, configObj);
                    if (trvNode != null)
                    {
                        trvNode.Selected = true;
                        if (trvNode.Parent != null)
                        {
                            trvNode.Parent.Expanded = true;
                        }
                        trvNode.Expanded = true;
                    }
                }
            }
        }

        /// <summary>
        /// Refreshes the list view with a new view of the current tree structure
        /// This populates the listview with the child objects of the currently selected object in the tree.  A child is an object that has the
        /// same type as its parent, but is an instance of that object-- for example, workflow types would be children of the workflow types folder.
        /// </summary>
        private void RefreshListView()
        {
            if (this.trvObjects.SelectedNodes.Count == 0)
            {
                this.lvwProperties.Items.Clear();
                return;
            }

            IJTXConfigObject configObj = (IJTXConfigObject)this.trvObjects.SelectedNodes[0].Tag;

            // Update the status bars with the current database information, and if the title bar with the database name
            List<IJTXConfigObject> objList = SelectedObjects;
            IJTXConfigManagerDatabase db = GetDatbaseForCurrentObject(objList);
            if (db != null)
            {
                this.Text = string.Format(Resources.JTXConfigMan + " - {0}", db.Name);
                // The right status label and the window title show the database holding the
                // current selection.
                this.SetStatusBarText(1, db.Name);
            }

            // Use the parent object if the selected object has no children
            if (!configObj.HasChildren)
            {
                // A leaf node has no list of its own. Its parent's children are shown instead, so
                // selecting an item lists it together with its siblings.
                UltraTreeNode parentNode = trvObjects.SelectedNodes[0].Parent;
                configObj = parentNode != null ? parentNode.Tag as IJTXConfigObject : null;
            }
            // Hides the list when neither the selection nor its parent has children, for example a
            // childless root with no parent.
            if (configObj == null || !configObj.HasChildren)
            {
                this.lvwProperties.Visible = false;
                this.lvwProperties.Items.Clear();
                this.lvwProperties.Visible = false;
                return;
            }

            this.lvwProperties.Visible = true;

            // Get the list of child attribute names
            List<string> columns = configObj.ChildAttributeNames;

            // Items and sub-item columns are cleared together, so columns from a previous
            // selection never remain.
            this.lvwProperties.Items.Clear();
            this.lvwProperties.SubItemColumns.Clear();
            // If there are children attributes, loop through them and create any new columns that are needed
            if (columns != null && columns.Count > 0)
            {
                for (int c = 0; c < columns.Count; c++)
                {
                    // Just make the last column wider
                    int iWidth = c == columns.Count - 1 ? 300 : 150;

                    // Check for the main column
                    if (c == 0)
                    {
                        this.lvwProperties.MainColumn.Text = columns[c];
                        this.lvwProperties.MainColumn.Key = columns[c];
                        this.lvwProperties.MainColumn.Width = iWidth;
                    }
                    // Otherwise add the column
                    else
                    {
                        UltraListViewSubItemColumn col = new UltraListViewSubItemColumn();
                        col.Text = columns[c];
                        col.Key = columns[c];
                        col.Width = iWidth;
                        this.lvwProperties.SubItemColumns.Add(col);
                    }
                }
            }
            // Otherwise select only the main column so properties appear in the list
            else
            {
                this.lvwProperties.MainColumn.Text = Resources.NameColumn;
                this.lvwProperties.MainColumn.Key = Resources.NameColumn;
                this.lvwProperties.MainColumn.Width = 150;
            }

            // Stop if there are no objects
            if (configObj.Children == null)
            {
                return;
            }

            string mainText = "";
            List<Object> attrValues = new List<object>(columns.Count);

            for (int c = 0; c < configObj.Children.Count; c++)
            {
                attrValues.Clear();
                for (int j = 0; j < this.lvwProperties.SubItemColumns.Count; j++)
                {
                    attrValues.Add("");
                }
                if (columns != null && columns.Count > 0)
                {
                    // Loop through the attributes, assinging them to the correct column
                    List<IJTXConfigAttribute> attrs = configObj.Children[c].Attributes;
                    for (int i = 0; i < attrs.Count; i++)
                    {
                        string sValue = attrs[i].Value == null ? "" : attrs[i].Value.ToString();
                        // Set the text of the main column
                        if (this.lvwProperties.MainColumn.Key == attrs[i].Name)
                        {
                            mainText = sValue;
                        }
                        // Set the value for an attribute column
                        else
                        {
                            for (int j = 0; j < this.lvwProperties.SubItemColumns.Count; j++)
                            {
                                if (this.lvwProperties.SubItemColumns[j].Key == attrs[i].Name)
                                {
                                    // Places the value at the index of its matching sub-item
                                    // column, so values line up with columns whatever order the
                                    // attributes arrive in.
                                    attrValues[j] = sValue;
                                    break;
                                }
                            }
                        }
                    }
                }
                else
                {
                    // When there are no attribute columns, the child's display text is shown under
                    // the Name column.
                    mainText = configObj.Children[c].Text;
                }

                UltraListViewItem item = new UltraListViewItem(mainText, attrValues.ToArray());
                if (configObj.Children[c].Icon != null)
                {
                    item.Appearance.Image = configObj.Children[c].Icon;
                }
                item.Tag = configObj.Children[c];
                this.lvwProperties.Items.Add(item);
            }
            // Alphebetically sort the list view out of the box
            this.lvwProperties.MainColumn.Sorting = Sorting.Ascending;
        }

        /// <summary>
        /// Connect to the default configuration database.
        /// </summary>
        private void ConnectToDefault()
        {
            foreach (UltraTreeNode node in this.trvObjects.Nodes)
            {
                IJTXConfigObject configObj = (IJTXConfigObject)node.Tag;
                if ((configObj is ESRI.ArcGIS.JTXUI.ConfigObjects.IDatabaseObject)
                    && ((ESRI.ArcGIS.JTXUI.ConfigObjects.IDatabaseObject)configObj).Database.IsDefault)
                {
                    try
                    {
                        configObj.Invoke();
                    }
                    catch (Exception e)
                    {
                        System.Windows.Forms.MessageBox.Show(e.Message);
                    }
                    break;
                }
            }
        }
        #endregion

        #region IJTXConfigManagerApplication Members
        /// <summary>
        /// The databases currently included in the tree and loaded in SDE.
        /// </summary>
        public List<IJTXConfigManagerDatabase> CurrentDatabases
        {
            get { return this.m_databases; }
        }

        /// <summary>
        /// Initialize the database objects found in SDE
        /// This method uses the JTXDatabaseConnectionManager to lookup database connections configured in SDE, and then
        /// loads each of them into the tree as a root node-- including all of the item definitions used to configure JTX.
        /// </summary>
        private void InitializeDatabaseObjects()
        {
            // Load all WMX databases from SDE
            JTX.IJTXDatabaseConnectionManager pDBConMgr = new JTX.JTXDatabaseConnectionManagerClass();
            foreach (string name in pDBConMgr.DatabaseNames)
            {
                // Create a JTXConfigManagerDatabase for the database name
                IJTXConfigManagerDatabase configDB = new JTXConfigManagerDatabase(name);
                // Create a root DatabaseObject for the ConfigManagerDatabase
                IJTXConfigObject rootObj = new ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject(configDB);
                // Set this root DatabaseObject as the configManagerDatabases DatabaseObject
                configDB.DatabaseObject = rootObj;
                // Add the DatabaseObject as a node in the Tree View
                this.AddConfigNode(this.trvObjects.Nodes, rootObj, null);

                // Add the database to the list.
                this.m_databases.Add(configDB);
            }
        }

        /// <summary>
        /// Recursively adds configuration objects to the tree view by constructing the
        /// node and invoking the Attach method of the object.
        /// </summary>
        /// <param name="nodes">The nodes collection the node will be added to.</param>
        /// <param name="configObj">The configuration object.</param>
        /// <param name="parentObj">The parent object of the configuration object.</param>
        private void AddConfigNode(TreeNodesCollection nodes, IJTXConfigObject configObj, IJTXConfigObject parentObj)
        {
            // The node is added before Attach and UpdateConfigNode, so recursion places child
            // nodes under it.
            UltraTreeNode trvNode = nodes.Add();
            trvNode.Text = configObj.Text;

            // Attach gives the object its application and parent before Text, Icon and Children
            // are read in UpdateConfigNode.
            configObj.Attach(this, parentObj);

            UpdateConfigNode(trvNode, configObj);
        }

        /// <summary>
        /// Updates the configuration node so that it mirrors the state
        /// of its associated configuration configuration object.
        /// </summary>
        /// <param name="treeNode">The configuration node.</param>
        /// <param name="configObj">The configuration object.</param>
        private void UpdateConfigNode(UltraTreeNode treeNode, IJTXConfigObject configObj)
        {
            // Clear the nodes.
            treeNode.Nodes.Clear();
            treeNode.Text = configObj.Text;
            treeNode.Tag = configObj;

            if (configObj.Icon != null)
            {
                // Clearing first keeps a refreshed node from stacking a second icon.
                treeNode.LeftImages.Clear();
                treeNode.LeftImages.Add(configObj.Icon);
            }

            // Add child objects to the tree: call again to add the child nodes to a node.
            if (configObj.Children != null && configObj.Children.Count > 0)
            {
                List<IJTXConfigObject> children = configObj.Children;
                for (int i = 0; i < children.Count; i++)
                {
                    this.AddConfigNode(treeNode.Nodes, children[i], configObj);
                }
            }

            // Ensure that the sort is on.
            this.trvObjects.Override.Sort = SortType.Ascending;
        }

        /// <summary>
        /// Find the tree node for a configuration object.
        /// </summary>
        /// <param name="nodes"></param>
        /// <param name="configObj"></param>
        /// <returns></returns>
        private UltraTreeNode FindNode(TreeNodesCollection nodes, IJTXConfigObject configObj)
        {
            foreach (UltraTreeNode node in nodes)
            {
                // Found it!
                if ((IJTXConfigObject)node.Tag == configObj)
                {
                    // Matches are by reference, so only the exact object instance is found, not an
                    // equal one.
                    return node;
                }

                // Search children
                UltraTreeNode childNode = FindNode(node.Nodes, configObj);
                if (childNode != null)
                {
                    return childNode;
                }
            }

            // Not founnd
            return null;
        }


        /// <summary>
        /// Gets the expanded states of the nodes, so that they can be re-established
        /// after the nodes have been refreshed.
        /// </summary>
        /// <param name="node">A node to evaluate.</param>
        /// <param name="states">The states dictionary.</param>
        private void GetExpandedStates(UltraTreeNode node, ref Dictionary<string, bool> states)
        {
            if (node.Tag is IJTXConfigObject)
            {
                // With duplicate full names, only the first node's expanded state is kept.
                string name = ((IJTXConfigObject)node.Tag).FullName;
                if (!states.ContainsKey(name))
                    states.Add(name, node.Expanded);
            }

            foreach (UltraTreeNode childNode in node.Nodes)
            {
                GetExpandedStates(childNode, ref states);
            }
        }

        /// <summary>
        /// Resets the expanded states.
        /// </summary>
        /// <param name="node">The node evaluate.</param>
        /// <param name="states">The expanded states.</param>
        private void ResetExpandedStates(UltraTreeNode node, Dictionary<string, bool> states)
        {
            if (node.Tag is IJTXConfigObject)
            {
                string name = ((IJTXConfigObject)node.Tag).FullName;
                // Nodes whose name was not recorded, such as newly added ones, keep their default
                // expanded state.
                if (states.ContainsKey(name))
                    node.Expanded = states[name];
            }

            foreach (UltraTreeNode childNode in node.Nodes)
            {
                ResetExpandedStates(childNode, states);
            }
        }

        /// <summary>
        /// Get the sort states
        /// </summary>
        /// <returns></returns>
        private Dictionary<string, Sorting> GetSortStates()
        {
            Dictionary<string, Sorting> sortStates = new Dictionary<string, Sorting>();
            // Column keys come from attribute names. Two columns with the same key would make Add
            // throw, so the key set must stay unique.
            sortStates.Add(lvwProperties.MainColumn.Key, lvwProperties.MainColumn.Sorting);
            for (int i = 0; i < this.lvwProperties.SubItemColumns.Count; i++)
            {
                UltraListViewSubItemColumn col = this.lvwProperties.SubItemColumns[i];
                sortStates.Add(col.Key, col.Sorting);
            }
            return sortStates;
        }

        /// <summary>
        /// Restores the sort states.
        /// </summary>
        /// <param name="sortStates"></param>
        private void RestoreSortStates(Dictionary<string, Sorting> sortStates)
        {
            // Sort states are restored only if the main column key still exists. Otherwise the
            // refreshed list has a different set of columns and keeps its default sort.
            if (sortStates.ContainsKey(lvwProperties.MainColumn.Key))
            {
                lvwProperties.MainColumn.Sorting = sortStates[lvwProperties.MainColumn.Key];
                foreach (UltraListViewSubItemColumn col in this.lvwProperties.SubItemColumns)
                {
                    if (sortStates.ContainsKey(col.Key))
                    {
                        col.Sorting = sortStates[col.Key];
                    }
                }
            }
        }

        /// <summary>
        /// Refreshes the configuration node and repopulates the configuration list view control.
        /// </summary>
        /// <param name="configObject">The configuration object to refresh.</param>
        public void RefreshObject(IJTXConfigObject configObject)
        {
            // Used to reselect a node after it has been refreshed
            string selectedPath = "";
            // The selection is remembered by full name, because the selected node may be rebuilt
            // by the refresh.
            if (trvObjects.SelectedNodes.Count > 0)
            {
                IJTXConfigObject curSelNodeObject = trvObjects.SelectedNodes[0].Tag as IJTXConfigObject;
                if (curSelNodeObject != null)
                {
                    selectedPath = curSelNodeObject.FullName;
                }
            }

            UltraTreeNode node = FindNode(trvObjects.Nodes, configObject);
            if (node == null)
            {
                return;
            }

            // Get expanded states 
            Dictionary<string, bool> states = new Dictionary<string, bool>();
            // Expanded states are keyed by FullName, not by node, because UpdateConfigNode clears
            // and rebuilds every child node. The old node references are gone after the refresh.
            GetExpandedStates(node, ref states);

            // Refresh the configuration object.
            configObject.Refresh();
            
            // Update the node.
            UpdateConfigNode(node, configObject);

            // Reset the expanded states.
            ResetExpandedStates(node, states);

            // Reselect the node path if there was one
            if (selectedPath != "")
            {
                List<IJTXConfigObject> nameMatchObjs = FindObjectsFromFullName(selectedPath);
                // Walks up the selected full name one backslash level at a time until some object
                // matches. For example, "DB\Workflows\Type1" becomes "DB\Workflows" and then "DB".
                // This way a deleted or renamed item falls back to its nearest surviving ancestor.
                // The loop stops when a match is found or no backslash is left.
                for (; nameMatchObjs.Count == 0 && selectedPath.Contains(@"\"); 
                    selectedPath = selectedPath.Substring(0, selectedPath.LastIndexOf('\\')), nameMatchObjs = FindObjectsFromFullName(selectedPath))
                {
                }

                if (nameMatchObjs.Count > 0)
                {
                    UltraTreeNode nodeToSelect = FindNode(trvObjects.Nodes, nameMatchObjs[0]);
                    if (nodeToSelect != null)
                    {
                        nodeToSelect.Selected = true;
                    }
                }
            }

            // Get the sort states
            Dictionary<string, Sorting> sortStates = GetSortStates();

            // Refresh the list view.
            RefreshListView();

            // Reset the sort states
            RestoreSortStates(sortStates);
        }

        /// <summary>
        /// Set the text in the status bar
        /// </summary>
        /// <param name="index">The 0-based index of the status bar (left to right)</param>
        /// <param name="text"></param>
        public void SetStatusBarText(int index, string text)
        {
            GetStatusControl(index).Text = text;
        }

        /// <summary>
        /// Gets the text from the status bar
        /// </summary>
        /// <param name="index">The 0-based index of the status bar (left to right)</param>
        public string GetStatusBarText(int index)
        {
            return GetStatusControl(index).Text;
        }

        /// <summary>
        /// Retrieves the ToolstripStatusLabel control for the specified status bar index.
        /// </summary>
        /// <param name="index">The 0-based index of the status bar (left to right)</param>
        private ToolStripStatusLabel GetStatusControl(int index)
        {
            switch (index)
            {
                case 0:
                    return this.toolStripStatusLabel1;
                case 1:
                    return this.toolStripStatusLabel2;
                default:
                    // Any index other than 0 or 1 throws.
                    throw new IndexOutOfRangeException();
            }
        }

        /// <summary>
        /// Refreshes the list of databases in the tree.
        /// </summary>
        public void RefreshDatabaseList()
        {
            // Obtain a list of current database names.
            JTX.IJTXDatabaseConnectionManager pDBConMgr = new JTX.JTXDatabaseConnectionManagerClass();
            string[] databaseNames = pDBConMgr.DatabaseNames;
            List<string> dbNameList = new List<string>(databaseNames);

            // Get a list of nodes which should be removed from the tree.
            TreeNodesCollection nodes = trvObjects.Nodes;
            List<UltraTreeNode> toRemove = new List<UltraTreeNode>();
            foreach (UltraTreeNode node in nodes)
            {
                ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject dbObject = node.Tag as ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject;
                // If the list already contains the database name, refresh it.
                if (dbNameList.Contains(dbObject.Database.Name))
                {
                    RefreshObject(dbObject);
                    dbNameList.Remove(dbObject.Database.Name);
                }
                else
                {
                    toRemove.Add(node);
                }
            }

            // Remove the database obejcts.
            foreach (UltraTreeNode node in toRemove)
            {
                // Nodes are removed in a second pass because the tree's node collection cannot be
                // modified while it is being enumerated above.
                trvObjects.Nodes.Remove(node);
            }

            // Add the new databases
            foreach (string dbName in dbNameList)
            {
                // Create a JTXConfigManagerDatabase for the database name
                IJTXConfigManagerDatabase configDB = new JTXConfigManagerDatabase(dbName);
                // Create a root DatabaseObject for the ConfigManagerDatabase
                IJTXConfigObject rootObj = new ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject(configDB);
                // Set this root DatabaseObject as the configManagerDatabases DatabaseObject
                configDB.DatabaseObject = rootObj;
                // Add the DatabaseObject as a node in the Tree View
                this.AddConfigNode(this.trvObjects.Nodes, rootObj, null);

                // Add the database to the list.
                this.m_databases.Add(configDB);
            }
        }

        /// <summary>
        /// Gets the database that contains the currently selected objects in the tree.
        /// Returns null if the database can't be found.
        /// </summary>
        /// <param name="configObjects"></param>
        /// <returns>The IJTXConfigManagerDatabase that contains the currently selected object(s) in the tree.</returns>
        private IJTXConfigManagerDatabase GetDatbaseForCurrentObject(List<IJTXConfigObject> configObjects)
        {
            foreach (UltraTreeNode rootNode in this.trvObjects.Nodes)
            {
                UltraTreeNode selNode = null;
                // Every selected object is checked against this root. A multiple selection must
                // fall in one database.
                foreach (IJTXConfigObject obj in configObjects)
                {
                    // The root node itself may be the selected object
                    if ((IJTXConfigObject)rootNode.Tag == obj)
                    {
                        selNode = rootNode;
                    }
                    // Otherwise look for the selected object in its subtree
                    else
                    {
                        selNode = FindNode(rootNode.Nodes, obj);
                        // Stop searching if the current node can't be found in this
                        // root node's subtree
                        if (selNode == null)
                        {
                            // A selected object missing from this root's subtree leaves selNode
                            // null, so the next root is tried. A database is returned only when
                            // every selected object sits under the same root.
                            break;
                        }
                    }
                }

                // Return the database object if the node was found in this root node
                if (selNode != null)
                {
                    // A root found with a tag other than DatabaseObject gives null instead of
                    // trying later roots.
                    if (rootNode.Tag is ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject)
                    {
                        return ((ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject)rootNode.Tag).Database;
                    }
                    else
                    {
                        return null;
                    }
                }
            }
            
            return null;
        }

        /// <summary>
        /// Gets the database associated with a configuration object.
        /// </summary>
        /// <param name="configObject">The configuration object.</param>
        /// <returns></returns>
        public IJTXConfigManagerDatabase GetDatabaseForCurrentObject(IJTXConfigObject configObject)
        {
            foreach (UltraTreeNode node in this.trvObjects.Nodes)
            {
                UltraTreeNode trvNode = FindNode(node.Nodes, configObject);
                // The root DatabaseObject is not inside its own Nodes collection, so FindNode
                // cannot find it. It has to be matched against the root tag directly.
                if (trvNode != null || ((configObject is ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject) && (IJTXConfigObject)node.Tag == configObject))
                {
                    if (node.Tag is ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject)
                    {
                        return ((ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject)node.Tag).Database;
                    }
                }
            }
            return null;
        }

        /// <summary>
        /// Used to determine what items are currently selected
        /// </summary>
        public List<IJTXConfigObject> SelectedObjects
        {
            get
            {
                List<IJTXConfigObject> configObjects = new List<IJTXConfigObject>();
                
                // Add the items selected in the listview window if any are selected
                if (this.lvwProperties.SelectedItems != null && this.lvwProperties.SelectedItems.Count > 0  
                    && !this.trvObjects.Focused)
                {
                    foreach (UltraListViewItem item in this.lvwProperties.SelectedItems )
                    {
                        configObjects.Add((IJTXConfigObject)item.Tag);
                    }
                }
                // Other wise add the selected tree item if there is one
                else if (this.trvObjects.SelectedNodes.Count > 0)
                {
                    // Only the first selected tree node is used.
                    configObjects.Add((IJTXConfigObject)this.trvObjects.SelectedNodes[0].Tag);
                }

                return configObjects;
            }
        }
        /// <summary>
        /// Gets the configuration object for a configuration database, if it has one.
        /// </summary>
        /// <param name="configDB">The configuration database to retrieve the configuration object for.</param>
        /// <returns></returns>
        public IJTXConfigObject GetObjectForDatabase(IJTXConfigManagerDatabase configDB)
        {
            foreach (UltraTreeNode node in this.trvObjects.Nodes)
            {
                IJTXConfigObject configObj = node.Tag as IJTXConfigObject;
                if ((configObj is ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject)
                    && ((ESRI.ArcGIS.JTXUI.ConfigObjects.DatabaseObject)configObj).Database == configDB)
                {
                    return configObj;
                }
            }
            return null;
        }
        
        /// <summary>
        /// Shut down the application
        /// </summary>
        public void Shutdown()
        {
            // This is also the licence timer's shutdown callback. Closing the form runs
            // FormClosing and saves the layout.
            this.Close();
        }

        /// <summary>
        /// Gets the parent tag object of a configuration object.
        /// </summary>
        /// <param name="configObj">The configuration object</param>
        /// <returns></returns>
        public IJTXConfigObject GetParent(IJTXConfigObject configObj)
        {
            UltraTreeNode node = FindNode(this.trvObjects.Nodes, configObj);
            if (node != null && node.Parent != null)
            {
                return node.Parent.Tag as IJTXConfigObject;
            }

            return null;
        }

        /// <summary>
        /// Get a list of configuration objects by their full name.
        /// </summary>
        /// <param name="name"></param>
        /// <returns></returns>
        public List<IJTXConfigObject> FindObjectsFromFullName(string name)
        {
            List<IJTXConfigObject> objects = new List<IJTXConfigObject>();
            this.AddNodesByName(this.trvObjects.Nodes, name, ref objects);
            return objects;
        }

        /// <summary>
        /// Collects the configuration objects of a tree node collection whose full name matches.
        /// </summary>
        /// <param name="nodes">The nodes collection to iterate.</param>
        /// <param name="name">The name to match.</param>
        /// <param name="objects">The matching objects.</param>
        private void AddNodesByName(TreeNodesCollection nodes, string name, ref List<IJTXConfigObject> objects)
        {
            foreach (UltraTreeNode node in nodes)
            {
                // All nodes with the name are collected, in depth-first order, since full names
                // may repeat across databases.
                if (node.Tag is IJTXConfigObject
                    && ((IJTXConfigObject)node.Tag).FullName == name)
                {
                    objects.Add((IJTXConfigObject)node.Tag);
                }
                this.AddNodesByName(node.Nodes, name, ref objects);
            }
        }

        #endregion

        #region events

        private void trvObjects_MouseDown(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Right)
            {
                UltraTreeNode node = trvObjects.GetNodeFromPoint(e.X, e.Y);
                if (node != null)
                {
                    node.Selected = true;
                }
            }
        }

        /// <summary>
        /// Gets the currently selected database in the tree.
        /// </summary>
        /// <returns></returns>
        public JTX.IJTXDatabase GetCurrentDatabase()
        {
            List<IJTXConfigObject> objList = this.SelectedObjects;

            // Returns null when the selection is empty or spans more than one database.
            IJTXConfigManagerDatabase db = GetDatbaseForCurrentObject(objList);
            if (db == null)
            {
                return null;
            }

            return db.Database;
        }

        private void toolbarMan_ToolClick(object sender, ToolClickEventArgs e)
        {
            // Get the IJTXToolbarItemDef associated with the current tool so we can run the
            // appropriate command.
            if (e.Tool == null)
            {
                return;
            }
           
            // Designer-created tools and menu headers are not in the map, so clicking them does
            // nothing.
            if (!m_commandMap.ContainsKey(e.Tool.Key))
            {
                return;
            }

            IJTXToolbarItemDef toolDef = m_commandMap[e.Tool.Key];

            // Every mapped tool reaching here is treated as a button. Command errors are shown
            // instead of ending the application.
            try
            {
                ((IJTXToolbarButton)toolDef.Item).OnClick();
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, string.Format(Resources.ErrorRunningCommand, toolDef.Item.Caption), MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        /// <summary>
        /// Used when initializing commands for the UI for any UI that needs to be tied to a window.
        /// </summary>
        public object ParentWindow
        {
            get { return this; }
        }

        private void ConfigManagerForm_Load(object sender, EventArgs e)
        {
            try
            {
                // Don't restore minimized windows
                if (Properties.Settings.Default.FormState == (int)FormWindowState.Maximized
                    || Properties.Settings.Default.FormState == (int)FormWindowState.Normal)
                {
                    this.WindowState = (FormWindowState)Properties.Settings.Default.FormState;
                }

                // Don't restore if the window is maximized
                if (this.WindowState != FormWindowState.Maximized)
                {
                    // Restore the size
                    this.Size = Properties.Settings.Default.FormSize;

                    // Check for a valid position
                    if (Properties.Settings.Default.FormPosition.X > -100
                        && Properties.Settings.Default.FormPosition.Y > -100)
                    {
                        this.Location = Properties.Settings.Default.FormPosition;
                    }
                }

                // Restore the split position
                if (Properties.Settings.Default.SplitPosition > 10)
                {
                    this.splitter1.SplitPosition = Properties.Settings.Default.SplitPosition;
                }
            }
            catch (Exception) { } // Ignore
        }

        private void ConfigManagerForm_FormClosing(object sender, FormClosingEventArgs e)
        {
            try
            {
                // Layout is saved only when the window is not minimized. Otherwise the minimized
                // location and size would be restored next time.
                if (this.WindowState != FormWindowState.Minimized)
                {
                    // Store the form state location and size.
                    Properties.Settings.Default.FormState = (int)this.WindowState;
                    Properties.Settings.Default.FormPosition = this.Location;
                    Properties.Settings.Default.FormSize = this.Size;

                    // Store the split position
                    Properties.Settings.Default.SplitPosition = this.splitter1.SplitPosition;

                    // Save all settings before exiting
                    Properties.Settings.Default.Save();
                }
            }
            catch (Exception) { }
        }

        private void ConfigManagerForm_KeyPress(object sender, KeyPressEventArgs e)
        {
        }

        private void ConfigManagerForm_KeyDown(object sender, KeyEventArgs e)
        {
            foreach (KeyValuePair<KeyPairing, IJTXToolbarButton> keyButton in m_keyShortcuts)
            {
                // The first matching shortcut wins. Modifiers must match exactly, so Delete with
                // Shift held does not fire the plain Delete shortcut.
                if (keyButton.Key.Matches(e))
                {
                    if (keyButton.Value.Enabled)
                    {
                        try
                        {
                            keyButton.Value.OnClick();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(ex.Message, string.Format(Resources.ErrorRunningCommand, keyButton.Value.Caption), MessageBoxButtons.OK, MessageBoxIcon.Error);
                        }
                    }
                    // The key is marked handled even when the command is disabled. A matched
                    // shortcut never reaches the focused control.
                    e.Handled = true;
                    return;
                }
            }
        }

        #endregion

        /// <summary>
        /// Program entry point
        /// This method binds the runtime and starts the forms event loop, if the configuration manager should be run, that is, not used to import package files.
        /// </summary>
        /// <param name="args">Command line arguments, if any</param>
        [STAThread]
        static void Main(string[] args)
        {
            // Bind to the ArcGIS runtime
            bool licensed = ESRI.ArcGIS.RuntimeManager.Bind(ESRI.ArcGIS.ProductCode.Desktop);

            Application.EnableVisualStyles();

            ConfigManagerForm m_newForm = new ConfigManagerForm();
            // The form runs only when Initialize returns true, so a failed licence check or a
            // package import ends the process here.
            if (m_newForm.Initialize(args))
            {
                Application.Run(m_newForm);
            }
        }

        /// <summary>
        /// Clean up resources
        /// </summary>
        /// <param name="disposing"></param>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                    components.Dispose();
                // The licence timer is created in Initialize, outside the component container, so
                // it is disposed here separately.
                if (m_pLicenseTimer != null)
                    m_pLicenseTimer.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Designer Generated Code
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(ConfigManagerForm));
            Infragistics.Win.UltraWinTree.UltraTreeColumnSet ultraTreeColumnSet1 = new Infragistics.Win.UltraWinTree.UltraTreeColumnSet();
            Infragistics.Win.UltraWinToolbars.PopupMenuTool popupMenuTool3 = new Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool3");
            Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool2 = new Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2");
            Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool1 = new Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool2");
            Infragistics.Win.UltraWinToolbars.PopupMenuTool popupMenuTool1 = new Infragistics.Win.UltraWinToolbars.PopupMenuTool("PopupMenuTool1");
            Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool4 = new Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1");
            Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool3 = new Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool3");
            Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool5 = new Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool1");
            Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool6 = new Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool3");
            Infragistics.Win.UltraWinToolbars.ButtonTool buttonTool7 = new Infragistics.Win.UltraWinToolbars.ButtonTool("ButtonTool4");
            this.pnlMain = new System.Windows.Forms.Panel();
            this.lvwProperties = new Infragistics.Win.UltraWinListView.UltraListView();
            this.splitter1 = new System.Windows.Forms.Splitter();
            this.trvObjects = new Infragistics.Win.UltraWinTree.UltraTree();
            this.statusStripMain = new System.Windows.Forms.StatusStrip();
            this.toolStripStatusLabel1 = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolStripStatusLabel2 = new System.Windows.Forms.ToolStripStatusLabel();
            this.toolbarMan = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
            this._ConfigManagerForm_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._ConfigManagerForm_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._ConfigManagerForm_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._ConfigManagerForm_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this.pnlMain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lvwProperties)).BeginInit();
            ((System.ComponentModel.ISupportInitialize)(this.trvObjects)).BeginInit();
            this.statusStripMain.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.toolbarMan)).BeginInit();
            this.SuspendLayout();
            // 
            // pnlMain
            // 
            this.pnlMain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle;
            this.pnlMain.Controls.Add(this.lvwProperties);
            this.pnlMain.Controls.Add(this.splitter1);
            this.pnlMain.Controls.Add(this.trvObjects);
            this.pnlMain.Controls.Add(this.statusStripMain);
            resources.ApplyResources(this.pnlMain, "pnlMain");
            this.pnlMain.Name = "pnlMain";
            // 
            // lvwProperties
            // 
            resources.ApplyResources(this.lvwProperties, "lvwProperties");
            this.lvwProperties.Name = "lvwProperties";
            this.lvwProperties.View = Infragistics.Win.UltraWinListView.UltraListViewStyle.SingleColumn;
            this.lvwProperties.ItemSelectionChanged += new Infragistics.Win.UltraWinListView.ItemSelectionChangedEventHandler(this.lvwProperties_ItemSelectionChanged);
            // 
            // splitter1
            // 
            resources.ApplyResources(this.splitter1, "splitter1");
            this.splitter1.Name = "splitter1";
            this.splitter1.TabStop = false;
            // 
            // trvObjects
            // 
            this.trvObjects.ColumnSettings.RootColumnSet = ultraTreeColumnSet1;
            resources.ApplyResources(this.trvObjects, "trvObjects");
            this.trvObjects.HideSelection = false;
            this.trvObjects.Name = "trvObjects";
            // 
            // statusStripMain
            // 
            this.statusStripMain.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.toolStripStatusLabel1,
            this.toolStripStatusLabel2});
            resources.ApplyResources(this.statusStripMain, "statusStripMain");
            this.statusStripMain.Name = "statusStripMain";
            this.statusStripMain.SizingGrip = false;
            // 
            // toolStripStatusLabel1
            // 
            this.toolStripStatusLabel1.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All;
            this.toolStripStatusLabel1.Name = "toolStripStatusLabel1";
            resources.ApplyResources(this.toolStripStatusLabel1, "toolStripStatusLabel1");
            this.toolStripStatusLabel1.Spring = true;
            // 
            // toolStripStatusLabel2
            // 
            resources.ApplyResources(this.toolStripStatusLabel2, "toolStripStatusLabel2");
            this.toolStripStatusLabel2.BorderSides = System.Windows.Forms.ToolStripStatusLabelBorderSides.All;
            this.toolStripStatusLabel2.Name = "toolStripStatusLabel2";
            // 
            // toolbarMan
            // 
            this.toolbarMan.DesignerFlags = 1;
            this.toolbarMan.DockWithinContainer = this;
            this.toolbarMan.ShowFullMenusDelay = 500;
            popupMenuTool3.SharedProps.Caption = resources.GetString("resource.Caption");
            this.toolbarMan.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
            popupMenuTool3,
            buttonTool1,
            popupMenuTool1,
            buttonTool5,
            buttonTool6,
            buttonTool7});
            popupMenuTool3.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
            buttonTool2});
            buttonTool1.SharedProps.Caption = resources.GetString("resource.Caption1");
            popupMenuTool1.SharedProps.Caption = resources.GetString("resource.Caption2");
            popupMenuTool1.Tools.AddRange(new Infragistics.Win.UltraWinToolbars.ToolBase[] {
            buttonTool4,
            buttonTool3});
            buttonTool3.InstanceProps.IsFirstInGroup = true;
            buttonTool5.SharedProps.Caption = resources.GetString("resource.Caption3");
            buttonTool6.SharedProps.Caption = resources.GetString("resource.Caption4");
            buttonTool7.SharedProps.Caption = resources.GetString("resource.Caption5");
            buttonTool7.SharedProps.DisplayStyle = Infragistics.Win.UltraWinToolbars.ToolDisplayStyle.ImageAndText;
            this.toolbarMan.ToolClick += new Infragistics.Win.UltraWinToolbars.ToolClickEventHandler(this.toolbarMan_ToolClick);
            // 
            // _ConfigManagerForm_Toolbars_Dock_Area_Left
            // 
            this._ConfigManagerForm_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ConfigManagerForm_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control;
            this._ConfigManagerForm_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
            this._ConfigManagerForm_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._ConfigManagerForm_Toolbars_Dock_Area_Left, "_ConfigManagerForm_Toolbars_Dock_Area_Left");
            this._ConfigManagerForm_Toolbars_Dock_Area_Left.Name = "_ConfigManagerForm_Toolbars_Dock_Area_Left";
            this._ConfigManagerForm_Toolbars_Dock_Area_Left.ToolbarsManager = this.toolbarMan;
            // 
            // _ConfigManagerForm_Toolbars_Dock_Area_Right
            // 
            this._ConfigManagerForm_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ConfigManagerForm_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control;
            this._ConfigManagerForm_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
            this._ConfigManagerForm_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._ConfigManagerForm_Toolbars_Dock_Area_Right, "_ConfigManagerForm_Toolbars_Dock_Area_Right");
            this._ConfigManagerForm_Toolbars_Dock_Area_Right.Name = "_ConfigManagerForm_Toolbars_Dock_Area_Right";
            this._ConfigManagerForm_Toolbars_Dock_Area_Right.ToolbarsManager = this.toolbarMan;
            // 
            // _ConfigManagerForm_Toolbars_Dock_Area_Top
            // 
            this._ConfigManagerForm_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ConfigManagerForm_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control;
            this._ConfigManagerForm_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
            this._ConfigManagerForm_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._ConfigManagerForm_Toolbars_Dock_Area_Top, "_ConfigManagerForm_Toolbars_Dock_Area_Top");
            this._ConfigManagerForm_Toolbars_Dock_Area_Top.Name = "_ConfigManagerForm_Toolbars_Dock_Area_Top";
            this._ConfigManagerForm_Toolbars_Dock_Area_Top.ToolbarsManager = this.toolbarMan;
            // 
            // _ConfigManagerForm_Toolbars_Dock_Area_Bottom
            // 
            this._ConfigManagerForm_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._ConfigManagerForm_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control;
            this._ConfigManagerForm_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
            this._ConfigManagerForm_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._ConfigManagerForm_Toolbars_Dock_Area_Bottom, "_ConfigManagerForm_Toolbars_Dock_Area_Bottom");
            this._ConfigManagerForm_Toolbars_Dock_Area_Bottom.Name = "_ConfigManagerForm_Toolbars_Dock_Area_Bottom";
            this._ConfigManagerForm_Toolbars_Dock_Area_Bottom.ToolbarsManager = this.toolbarMan;
            // 
            // ConfigManagerForm
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.pnlMain);
            this.Controls.Add(this._ConfigManagerForm_Toolbars_Dock_Area_Left);
            this.Controls.Add(this._ConfigManagerForm_Toolbars_Dock_Area_Right);
            this.Controls.Add(this._ConfigManagerForm_Toolbars_Dock_Area_Top);
            this.Controls.Add(this._ConfigManagerForm_Toolbars_Dock_Area_Bottom);
            this.KeyPreview = true;
            this.Name = "ConfigManagerForm";
            this.Load += new System.EventHandler(this.ConfigManagerForm_Load);
            this.KeyPress += new System.Windows.Forms.KeyPressEventHandler(this.ConfigManagerForm_KeyPress);
            this.FormClosing += new System.Windows.Forms.FormClosingEventHandler(this.ConfigManagerForm_FormClosing);
            this.KeyDown += new System.Windows.Forms.KeyEventHandler(this.ConfigManagerForm_KeyDown);
            this.pnlMain.ResumeLayout(false);
            this.pnlMain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.lvwProperties)).EndInit();
            ((System.ComponentModel.ISupportInitialize)(this.trvObjects)).EndInit();
            this.statusStripMain.ResumeLayout(false);
            this.statusStripMain.PerformLayout();
            ((System.ComponentModel.ISupportInitialize)(this.toolbarMan)).EndInit();
            this.ResumeLayout(false);

        }
        #endregion
    }

 
}
