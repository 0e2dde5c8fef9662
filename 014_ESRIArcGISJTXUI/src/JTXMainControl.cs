/*
 * Hosts a job-tracking application in a WinForms user control. It turns the application's toolbar
 * and menu definitions into toolbars-manager tools, its views into explorer-bar groups, and the
 * current view's panel into the right-hand panel. Attach must run before anything else does useful
 * work: it fills the shared state, which is the key-to-item map, the running key counter and the
 * current view, and it subscribes to the application's events. After that, several paths keep the
 * UI in step with the items: tool clicks and text edits are forwarded to the items, a timer polls
 * their Enabled state, popups are rebuilt just before they drop down, and database changes
 * re-attach the buttons.
 */
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTX;


using Infragistics.Win.UltraWinDock;
using Infragistics.Win.UltraWinExplorerBar;
using Infragistics.Win.UltraWinToolbars;
using Infragistics.Win.UltraWinStatusBar;
using Infragistics.Win;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Shows the application's toolbars, views and status in one control. Attach the application
    /// through the second constructor or through Attach; until then no toolbars, groups or views
    /// are loaded.
    /// </summary>
    public sealed class JTXMainControl : UserControl
    {
        /// <summary>
        /// Raised again from this control whenever the attached application raises its own shutdown
        /// event. Subscribers get a new EventArgs, not the one the application sent.
        /// </summary>
        public event OnApplicationShutdownEventHandler OnApplicationShutdown;
        public event OnApplicationSuspendEventHandler OnApplicationSuspend;
        public event OnApplicationResumeEventHandler OnApplicationResume;

        /// <summary>
        /// Maps each generated tool key, such as "JTXTool7", to the toolbar item it stands for.
        /// Click, dropdown, timer and database handlers all find their item through this map, and
        /// DeleteTools removes entries as their tools are removed.
        /// </summary>
        private Dictionary<string, IJTXToolbarItem> m_toolMap;
        /// <summary>
        /// View whose panel is shown in m_viewPanel. Only LoadView sets it, and Attach clears it.
        /// ExecuteCommand dereferences it for the focus and tab shortcuts.
        /// </summary>
        private IJTXView m_ipCurrentView;
        private IJTXApplication m_ipApplication;
        /// <summary>
        /// Running counter used to build unique toolbar and tool keys. It is never reset, so keys
        /// stay unique across re-attaches and popup rebuilds.
        /// </summary>
        private int m_lHandleID;
        private IJTXUser m_pCurrentUser;

        /// <summary>
        /// When false, users cannot customize toolbars or explorer-bar headers. The value is read
        /// once in Initialize and checked again each time a toolbar is created.
        /// </summary>
        private bool m_bShowInfraCustomize;

        /// <summary>
        /// Builds the controls only. Attach must be called before any toolbar, view or status text
        /// appears.
        /// </summary>
        public JTXMainControl()
        {
            Initialize();
        }

        public JTXMainControl(IJTXApplication ipApplication)
        {
            Initialize();
            Attach(ipApplication);
        }

        /// <summary>
        /// Shared setup for both constructors. It sets the explorer bar's quick-customize menu
        /// strings from resources, creates the designer controls and the empty tool map, and
        /// applies the customization setting.
        /// </summary>
        private void Initialize()
        {
            //  Customize all the strings for the NavigationPane's X-Tra features through it's Resource Customizer
            Infragistics.Win.UltraWinExplorerBar.Resources.Customizer.SetCustomizedString("NavigationQuickCustomizeMenu_AddOrRemoveButtons", ESRI.ArcGIS.JTXUI.Properties.Resources.AddOrRemoveButtons);
            Infragistics.Win.UltraWinExplorerBar.Resources.Customizer.SetCustomizedString("NavigationQuickCustomizeMenu_NavigationPaneOptions", ESRI.ArcGIS.JTXUI.Properties.Resources.NavigationPaneOptions);
            Infragistics.Win.UltraWinExplorerBar.Resources.Customizer.SetCustomizedString("NavigationQuickCustomizeMenu_ShowFewerButtons", ESRI.ArcGIS.JTXUI.Properties.Resources.ShowFewerButtons);
            Infragistics.Win.UltraWinExplorerBar.Resources.Customizer.SetCustomizedString("NavigationQuickCustomizeMenu_ShowMoreButtons", ESRI.ArcGIS.JTXUI.Properties.Resources.ShowMoreButtons);
           
            InitializeComponent();

            m_toolMap = new Dictionary<string, IJTXToolbarItem>();
            
            m_explorerBar.UseLargeGroupHeaderImages = DefaultableBoolean.True;
            m_bShowInfraCustomize = ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetShowInfragisticsCustomize();
            // With customization off, three things are blocked: toolbar customizing, the
            // toolbar-list dropdown (the handler below cancels it), and group-header customizing
            // (through the creation filter).
            if (m_bShowInfraCustomize == false)
            {
                // disable customization for all toolbars
                m_toolbars.ToolbarSettings.AllowCustomize = DefaultableBoolean.False;
                m_toolbars.BeforeToolbarListDropdown += new Infragistics.Win.UltraWinToolbars.BeforeToolbarListDropdownEventHandler(m_toolbars_BeforeToolbarListDropdown);
                // disable customizing of the group headers
                m_explorerBar.CreationFilter = new JTXExplorerBarFilter();
            }
        }

        /// <summary>
        /// Cancels every toolbar-list dropdown. It is subscribed only when customization is off.
        /// </summary>
        private void m_toolbars_BeforeToolbarListDropdown(object sender, Infragistics.Win.UltraWinToolbars.BeforeToolbarListDropdownEventArgs e)
        {
            e.Cancel = true;
        }

        /// <summary>
        /// Detaches any previous application first and then attaches the new one. Passing null
        /// still tears down the old state and then throws, so the control is left empty.
        /// </summary>
        public void Attach(IJTXApplication ipApplication)
        {
            // Teardown: unsubscribes every handler subscribed below, asks the old application to
            // clear its views, and empties the groups, toolbars, tools and key map. Without this,
            // the old application's events would still reach this control and the old tools would
            // sit beside the new ones.
            if (m_ipApplication != null)
            {
                m_ipApplication.OnAddView -= new OnAddViewEventHandler(m_ipApplication_OnAddView);
                m_ipApplication.OnViewChanged -= new OnViewChangedEventHandler(m_ipApplication_OnViewChangedEventHandler);
                m_ipApplication.OnViewClosing -= new OnViewClosingEventHandler(m_ipApplication_OnViewClosingEventHandler);
                m_ipApplication.OnStatusBarMessageUpdated -= new OnStatusBarMessageUpdatedEventHandler(m_ipApplication_OnStatusBarMessageUpdated);
                m_ipApplication.OnApplicationShutdown -= new OnApplicationShutdownEventHandler(m_ipApplication_OnApplicationShutdown);
                m_ipApplication.OnApplicationSuspend -= new OnApplicationSuspendEventHandler(m_ipApplication_OnApplicationSuspend);
                m_ipApplication.OnApplicationResume -= new OnApplicationResumeEventHandler(m_ipApplication_OnApplicationResume);
                m_ipApplication.OnDatabaseChanged -= new OnDatabaseChangedEventHandler(m_ipApplication_OnDatabaseChanged);

                m_ipApplication.RequestClearAllViews();

                m_explorerBar.Groups.Clear();
                m_toolbars.Toolbars.Clear();
                m_toolbars.Tools.Clear();
                m_toolMap.Clear();

                m_ipApplication = null;
                m_ipCurrentView = null;
            }

            if (ipApplication != null)
            {
                m_ipApplication = ipApplication;
                // The configuration cache is initialized from the new database before the user
                // lookup, because GetCurrentJTXUser reads from that cache.
                ConfigurationCache.InitializeCache(m_ipApplication.CurrentDatabase);

                m_pCurrentUser = ConfigurationCache.GetCurrentJTXUser();
                // An unregistered user aborts the attach with an exception. This happens after
                // m_ipApplication is set but before any event is subscribed or any toolbar is
                // loaded.
                if (m_pCurrentUser == null)
                {
                    throw new Exception(ESRI.ArcGIS.JTXUI.Properties.Resources.UserNotRegistered);
                }

                // Handlers are subscribed before RequestLoadViews, so any OnAddView or
                // OnViewChanged the application raises while loading views already reaches AddView
                // and LoadView.
                m_ipApplication.OnAddView += new OnAddViewEventHandler(m_ipApplication_OnAddView);
                m_ipApplication.OnViewChanged += new OnViewChangedEventHandler(m_ipApplication_OnViewChangedEventHandler);
                m_ipApplication.OnViewClosing += new OnViewClosingEventHandler(m_ipApplication_OnViewClosingEventHandler);
                m_ipApplication.OnStatusBarMessageUpdated += new OnStatusBarMessageUpdatedEventHandler(m_ipApplication_OnStatusBarMessageUpdated);
                m_ipApplication.OnApplicationShutdown += new OnApplicationShutdownEventHandler(m_ipApplication_OnApplicationShutdown);
                m_ipApplication.OnApplicationSuspend += new OnApplicationSuspendEventHandler(m_ipApplication_OnApplicationSuspend);
                m_ipApplication.OnApplicationResume += new OnApplicationResumeEventHandler(m_ipApplication_OnApplicationResume);
                m_ipApplication.OnDatabaseChanged += new OnDatabaseChangedEventHandler(m_ipApplication_OnDatabaseChanged);

                m_ipApplication.RequestLoadViews();
                if (m_pCurrentUser != null)
                {
                    // Status panel 0 holds the user's full name, panel 1 the database alias, panel
                    // 2 application messages, and panel 3 is a progress bar.
                    m_statusBar.Panels[0].Text = m_pCurrentUser.FullName;
                    m_statusBar.Panels[1].Text = m_ipApplication.CurrentDatabase.Alias;
                }
                m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "BEFORE LOAD COMMANDBAR");
                LoadCommandBars();
                // The polling timer starts only after the tools exist, because its tick walks the
                // toolbars and the key map.
                m_toolTimer.Enabled = true;
                m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "AFTER LOAD COMMANDBAR");

                EnableDisableViewPanel();
            }
            else
            {
                throw new Exception(ESRI.ArcGIS.JTXUI.Properties.Resources.JTXViewControlNullPointer);
            }
        }

        /// <summary>
        /// This method is called just after the UI is loaded to determine of ViewPanel
        /// should be shown or not. If the read fails from registry it defaults to show
        /// the ViewPanel.
        /// </summary>
        private void EnableDisableViewPanel()
        {
            // Defaults to shown. Any failure leaves it true, including a missing registry key
            // (rkey is null), a missing value, or a value that is not an int.
            bool bDisplayViewPanel = true;

            //read the registry setting to see if we should show the ViewPanel or not.
            //if the registry does not have the key, then the ViewPanel is shown.
            try
            {
                Microsoft.Win32.RegistryKey rkey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(Constants.LOCALMACHINE_JTX_KEY);
                string[] strNames = rkey.GetValueNames();
                bool bKeyFound = false;
                // The value name is matched case-insensitively, so "ShowViewPanel",
                // "SHOWVIEWPANEL" and "showviewpanel" are all found.
                foreach (string name in strNames)
                {
                    if (name.Equals("SHOWVIEWPANEL", StringComparison.OrdinalIgnoreCase))
                    {
                        bKeyFound = true;
                        break;
                    }
                }

                if (bKeyFound)
                {
                    // A stored 0 hides the panel and any other int shows it. The default of 1
                    // applies only if the value disappears between the name scan and this read.
                    bDisplayViewPanel = ((int)rkey.GetValue("ShowViewPanel", 1) != 0);
                }
            }
            catch { }

            // Panel1 of the split container holds m_explorerBar and Panel2 holds m_viewPanel.
            // Collapsing Panel1 therefore hides the explorer bar of view groups, and the view
            // panel fills the control.
            m_splitContainer.Panel1Collapsed = !bDisplayViewPanel;
        }

        // Add/update new commandbars to main window
        private void LoadCommandBars()
        {
            // The main menu becomes the single toolbar marked as the main menu bar. Its Tag keeps
            // the group so the toolbar can be traced back to its definition.
            if (m_ipApplication.MainMenu != null)
            {
                IJTXToolbarGroupDef pToolbar = m_ipApplication.MainMenu;
                IJTXToolbarGroup pGroup = pToolbar.Item;
                
                // Toolbar keys share the counter with tool keys. On a first attach the main menu
                // gets "newMenu1", and its first tool becomes "JTXTool2".
                m_lHandleID++;
                UltraToolbar newMenu = new UltraToolbar("newMenu" + m_lHandleID.ToString());
                newMenu.DockedColumn = pToolbar.DockColumn;
                newMenu.DockedRow = pToolbar.DockRow;
                newMenu.IsMainMenuBar = true;
                newMenu.Text = pGroup.Caption;
                newMenu.Tag = pGroup;
                if (m_bShowInfraCustomize == false)
                {
                    newMenu.Settings.AllowCustomize = DefaultableBoolean.False;
                }

                m_toolbars.Toolbars.AddRange(new UltraToolbar[]{ newMenu });
                
                // Recursively add commandbars and tools to the commandbar via a "Tools" collection.
                PopulateMenu(newMenu.Tools, pGroup, true /*bFromMainMenu*/, true /*bParentIsToolbar*/);
            }

            // Each extra toolbar is docked at the row and column its definition gives. Unlike the
            // main menu, it takes the group's Visible flag and a tool spacing of 5.
            if (m_ipApplication.ToolbarCount > 0)
            {
                for (int i = 0; i < m_ipApplication.ToolbarCount; i++)
                {
                    IJTXToolbarGroupDef pToolbar = m_ipApplication.GetToolbar(i);
                    IJTXToolbarGroup pGroup = pToolbar.Item;

                    m_lHandleID++;
                    UltraToolbar newMenu = new UltraToolbar("newMenu" + m_lHandleID.ToString());
                    newMenu.Settings.ToolSpacing = 5;
                    newMenu.DockedColumn = pToolbar.DockColumn;
                    newMenu.DockedRow = pToolbar.DockRow;
                    newMenu.IsMainMenuBar = false;
                    newMenu.Text = pGroup.Caption;
                    newMenu.Tag = pGroup;
                    newMenu.Visible = pGroup.Visible;
                    if (m_bShowInfraCustomize == false)
                    {
                        newMenu.Settings.AllowCustomize = DefaultableBoolean.False;
                    }
                    // Insert the toolbar into the toolbar collection.
                    m_toolbars.Toolbars.AddRange(new UltraToolbar[] { newMenu });

                    // Recursively add commandbars and tools to the commandbar via a "Tools" collection.
                    PopulateMenu(newMenu.Tools, pGroup, false /*bFromMainMenu*/, true /*bParentIsToolbar*/);
                }
            }
            // Each handler is removed before it is added. This keeps exactly one subscription when
            // a later Attach calls LoadCommandBars again, so a click never runs OnClick twice.
            m_toolbars.ToolClick -= new ToolClickEventHandler(OnToolClick);
            m_toolbars.BeforeToolDropdown -= new BeforeToolDropdownEventHandler(BeforeToolDropdown);
            m_toolbars.ToolClick += new ToolClickEventHandler(OnToolClick);
            m_toolbars.BeforeToolDropdown += new BeforeToolDropdownEventHandler(BeforeToolDropdown);
        }

        /// <summary>
        /// Adds one tool to newToolbarTools for each non-null item in pGroup, and recurses into
        /// nested groups. bFromMainMenu tells whether the tree started at the main menu.
        /// bParentIsToolbar is true only for the top level of a toolbar, and recursive calls pass
        /// false.
        /// </summary>
        private void PopulateMenu(ToolsCollection newToolbarTools, IJTXToolbarGroup pGroup, bool bFromMainMenu, bool bParentIsToolbar)
        {
            for (int i = 0; i < pGroup.ItemCount; i++)
            {
               
                IJTXToolbarItemDef pToolbarItemDef = new JTXToolbarItemDef();
                // GetItem fills the definition passed by ref. The new JTXToolbarItemDef is the
                // object it writes into.
                pGroup.GetItem(i, ref pToolbarItemDef);
                IJTXToolbarItem pToolbarItem = pToolbarItemDef.Item;
                bool bStartGroup = pToolbarItemDef.StartGroup;
                // Items without an Item are skipped and use up no key number.
                if (pToolbarItemDef.Item != null)
                {
                    m_lHandleID = m_lHandleID + 1;
                    string toolKey = "JTXTool" + m_lHandleID.ToString();
                    // If we encounter another group, we handle its creation as a PopupMenuTool
                    ToolBase m_newTool = null;
                    // A nested group becomes a popup menu. The popup is first registered in the
                    // manager's root Tools collection, then filled recursively, and only then
                    // placed in the parent through AddTool(toolKey).
                    if (pToolbarItem is IJTXToolbarGroup)
                    {
                        PopupMenuTool popupMenu = new PopupMenuTool(toolKey);
                        m_toolbars.Tools.AddRange(new ToolBase[] { popupMenu });

                        // Recursively add items to the new commandbar
                        PopulateMenu(popupMenu.Tools, (IJTXToolbarGroup)pToolbarItem, bFromMainMenu, false);
                        // Only popups placed directly on a toolbar that is not the main menu get a
                        // segmented dropdown arrow. Popups on the main menu, and popups nested
                        // inside other popups, keep the default.
                        if (!bFromMainMenu && bParentIsToolbar)
                        {
                            popupMenu.DropDownArrowStyle = Infragistics.Win.UltraWinToolbars.DropDownArrowStyle.Segmented;
                        }
                        m_newTool = newToolbarTools.AddTool(toolKey);
                    }
                    //Otherwise,we check for the button case and add it.
                    else if (pToolbarItem is IJTXToolbarButton)
                    {
               
                        // A state button without an icon shows a check mark in menus, so its
                        // checked state stays visible.
                        if (pToolbarItem is IJTXToolbarStateButton)
                        {

                            StateButtonTool sbTool = new StateButtonTool(toolKey);
                   
                            if (pToolbarItem.Icon == null)
                            {
                                sbTool.MenuDisplayStyle = StateButtonMenuDisplayStyle.CheckMark;
                            }
                            m_newTool = sbTool;
                        }
                        else
                        {
                            m_newTool = new ButtonTool(toolKey);
                        }

                        if (pToolbarItemDef.ShowText)
                        {
                            m_newTool.SharedProps.DisplayStyle = ToolDisplayStyle.ImageAndText;
                        }
                        // The tool must be in the manager's root Tools before AddTool can place an
                        // instance of it by key in the parent collection. m_newTool then refers to
                        // that placed instance.
                        m_toolbars.Tools.AddRange(new ToolBase[] { m_newTool });
                        
                        m_newTool = newToolbarTools.AddTool(toolKey);
                    }
                        //Otherwise,we check for the textbox case and add it.
                    else if (pToolbarItem is IJTXToolbarTextBox)
                    {
                        // Text boxes take their length limit from the item. Their value and key
                        // events go to the handlers below, which find the item through the tool's
                        // Tag.
                        TextBoxTool txtBox = new TextBoxTool(toolKey);
                        txtBox.MaxLength = ((IJTXToolbarTextBox)pToolbarItem).MaxLength;
                        txtBox.ToolValueChanged += new ToolEventHandler(textBoxTool_ToolValueChanged);
                        txtBox.ToolKeyDown += new ToolKeyEventHandler(textBoxTool_ToolKeyDown);
                        m_newTool = txtBox;
                        m_toolbars.Tools.AddRange(new ToolBase[] { m_newTool });
                        
                        m_newTool = newToolbarTools.AddTool(toolKey);
                    }
                    // Appearance, caption, tooltip and Enabled are set through SharedProps, so
                    // they apply to the tool wherever it appears. IsFirstInGroup is set through
                    // InstanceProps, so the separator applies only to this placement.
                    if (m_newTool != null)
                    {
                        Infragistics.Win.Appearance app = new Infragistics.Win.Appearance();
                        app.Image = pToolbarItem.Icon;
                        m_newTool.SharedProps.AppearancesSmall.Appearance = app;
                        m_newTool.Tag = pToolbarItem;
                        m_newTool.SharedProps.Caption = pToolbarItem.Caption;
                        m_newTool.SharedProps.ToolTipText = pToolbarItem.ToolTip;
                        m_newTool.InstanceProps.IsFirstInGroup = bStartGroup;
                        // If reading Enabled throws, the tool is shown disabled rather than
                        // failing the whole menu build.
                        bool bEnabled = false;
                        try
                        {
                            bEnabled = pToolbarItem.Enabled;
                        }
                        catch { }
                        m_newTool.SharedProps.Enabled = bEnabled;
                    }
                    // The key is mapped even when the item type matched no branch and no tool was
                    // created. Dictionary.Add throws on a duplicate key, which the ever-growing
                    // counter avoids.
                    m_toolMap.Add(toolKey, pToolbarItem);
                }
            }
        }

        /// <summary>
        /// Passes each key pressed in a text box tool to its item. Errors raised by the item are
        /// shown in a message box instead of escaping the toolbars' event.
        /// </summary>
        private void textBoxTool_ToolKeyDown(object sender, Infragistics.Win.UltraWinToolbars.ToolKeyEventArgs e)
        {
            try
            {
                if (e.Tool.Tag is IJTXToolbarTextBox)
                {
                    (e.Tool.Tag as IJTXToolbarTextBox).KeyPressed(e.KeyCode);
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message);
            }
        }

        /// <summary>
        /// Copies the tool's current text into the item's UserText each time the value changes, so
        /// the item always holds what the user typed.
        /// </summary>
        private void textBoxTool_ToolValueChanged(object sender, ToolEventArgs e)
        {
            try
            {
                if (e.Tool.Tag is IJTXToolbarTextBox)
                {
                    (e.Tool.Tag as IJTXToolbarTextBox).UserText = (e.Tool as TextBoxTool).Text;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message);
            }
        }

        /// <summary>
        /// Wraps a view's contents panel in a new container group, filled edge to edge, with the
        /// view's icon in both header sizes. Tag keeps the view so OnGroupClick_EventHandler can
        /// map a clicked group back to it.
        /// </summary>
        private void AddView(IJTXView ipJTXView)
        {
            if (ipJTXView != null)
            {
                Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup newGroup = m_explorerBar.Groups.Add();
                newGroup.Text = ipJTXView.Name;
                newGroup.Settings.Style = Infragistics.Win.UltraWinExplorerBar.GroupStyle.ControlContainer; 
                newGroup.Settings.AppearancesLarge.HeaderAppearance.Image = ipJTXView.Icon;
                newGroup.Settings.AppearancesSmall.HeaderAppearance.Image = ipJTXView.Icon;
                newGroup.Container.Controls.Add(ipJTXView.ContentsPanel.Panel);
                ((Control)newGroup.Container.Controls[0]).Dock = DockStyle.Fill;
                newGroup.Tag = ipJTXView;
            }
        }

        /// <summary>
        /// Replaces whatever m_viewPanel held with the view's panel, docked to fill, and records
        /// the view as current. A null view, or one whose ViewPanel is not a Control, changes
        /// nothing, and the old view stays current.
        /// </summary>
        private void LoadView(IJTXView ipView)
        {
            if (ipView != null && ipView.ViewPanel is Control)
            {
                m_viewPanel.Controls.Clear();

                Control view = ipView.ViewPanel as Control;
                view.Location = new Point(0, 0);
                view.Dock = DockStyle.Fill;
                m_viewPanel.Controls.Add(view);

                m_ipCurrentView = ipView;
            }
        }

        #region IJTXApplication Event Handlers
        private void m_ipApplication_OnAddView(ViewEventUnaryArgs e)
        {
            AddView(e.View);
        }

        private void m_ipApplication_OnViewChangedEventHandler(ViewEventBinaryArgs e)
        {
            IJTXView newView = e.NewView;
            LoadView(newView);
        }

        /// <summary>
        /// Views closing need no work here, so this handler is empty.
        /// </summary>
        private void m_ipApplication_OnViewClosingEventHandler(ViewEventUnaryArgs e)
        {
        }

        private void m_ipApplication_OnStatusBarMessageUpdated(StatusBarMessageChangedEventArgs e)
        {
            m_statusBar.Panels[2].Text = e.Message;
        }

        /// <summary>
        /// Each lifecycle handler re-raises the matching event of this control only when it has
        /// subscribers, and passes a fresh EventArgs.
        /// </summary>
        private void m_ipApplication_OnApplicationShutdown(EventArgs e)
        {
            if (OnApplicationShutdown != null)
                OnApplicationShutdown(new System.EventArgs());
        }

        private void m_ipApplication_OnApplicationSuspend(EventArgs e)
        {
            if (OnApplicationSuspend != null)
                OnApplicationSuspend(new EventArgs());
        }

        private void m_ipApplication_OnApplicationResume(EventArgs e)
        {
            if (OnApplicationResume != null)
                OnApplicationResume(new EventArgs());
        }

        /// <summary>
        /// After a database switch, every button item in the map is attached to the application
        /// again. A failure on one button is swallowed, so the others are still attached. The user
        /// name and database alias panels are then refreshed.
        /// </summary>
        private void m_ipApplication_OnDatabaseChanged(DatabaseEventArgs e)
        {
            if (m_toolMap == null)
                return;
            try
            {
                foreach (IJTXToolbarItem item in m_toolMap.Values)
                {
                    if (item is IJTXToolbarButton)
                    {
                        try
                        {
                            (item as IJTXToolbarButton).Attach(m_ipApplication);
                        }
                        catch { }
                    }
                }
            }
            catch (Exception)
            {
            }

            // The user panel keeps its old text when no user is found for the new database. The
            // alias is always rewritten.
            m_pCurrentUser = ConfigurationCache.GetCurrentJTXUser();
            if (m_pCurrentUser != null)
            {
                m_statusBar.Panels[0].Text = m_pCurrentUser.FullName;
            }
            m_statusBar.Panels[1].Text = m_ipApplication.CurrentDatabase.Alias;
        }


        #endregion
        // Handle text of the expando area when a Groupbox is clicked.
        private void OnGroupClick_EventHandler(object sender, GroupEventArgs e)
        {

            // If current view is not $this, selected view is set as current view
            if (e.Group.Tag != m_ipCurrentView && m_ipApplication != null)
            {

                IJTXView ipJTXView = e.Group.Tag as IJTXView;

                if (ipJTXView != null)
                    m_ipApplication.RequestCurrentViewChange(ipJTXView);
            }
        }
        // Calls the OnClick method of the IJTXToolbarButton mapped to the clicked tool.
        private void OnToolClick(object sender, ToolClickEventArgs e)
        {
            if (e.Tool != null)
            {
                if (m_toolMap.ContainsKey(e.Tool.Key))
                {
                    IJTXToolbarItem pbutton = m_toolMap[e.Tool.Key];
                    if (pbutton is IJTXToolbarButton)
                    {
                        try
                        {
                            (pbutton as IJTXToolbarButton).OnClick();
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(this, ex.Message);
                        }
                    }
                }
            }
        }

        // Populates the commandbars on the fly: just before a PopupMenuTool drops down,
        // its tools are rebuilt from its group and the states of its buttons are refreshed.
        private void BeforeToolDropdown(object sender, BeforeToolDropdownEventArgs e)
        {
            // Rebuilding uses fresh keys every time. After a popup holding 3 tools is opened once,
            // its contents have keys from the next 3 counter values, and DeleteTools has dropped
            // the old keys from both the manager and the map.
            if (e.Tool is PopupMenuTool)
            {
                PopupMenuTool popfirst = (PopupMenuTool)e.Tool;
                if (m_toolMap.ContainsKey(popfirst.Key))
                {
                    IJTXToolbarItem group = m_toolMap[popfirst.Key];

                    // if this button is a group button (i.e., its the root of a
                    // Popupmenutool) then delete all the existing tools on this
                    // tools collection and create new ones.
                    if (group != null && group is IJTXToolbarGroup)
                    {
                        DeleteTools(popfirst.Tools);
                        // The rebuild passes bFromMainMenu as true and bParentIsToolbar as false.
                        // Nested popups made here therefore never get the segmented arrow,
                        // whatever the toolbar's origin.
                        PopulateMenu(popfirst.Tools, (IJTXToolbarGroup)group, true, false);
                    }
                }

                // Handle StateButton and regular Button "Enabled" states if they are in the Popupmenutool
                for (int i = 0; i < popfirst.Tools.Count; i++)
                {
                    if (m_toolMap.ContainsKey(popfirst.Tools[i].Key))
                    {
                        IJTXToolbarItem pTag = m_toolMap[popfirst.Tools[i].Key];
                        if (pTag is IJTXToolbarButton)
                        {

                            bool bEnabled = false;
                            bool bChecked = false;
                            try
                            {
                                bEnabled = (pTag as IJTXToolbarButton).Enabled;
                            }
                            catch { }
                            popfirst.Tools[i].SharedProps.Enabled = bEnabled;

                            if (popfirst.Tools[i] is StateButtonTool && pTag is IJTXToolbarStateButton)
                            {
                                try
                                {
                                    bChecked = (pTag as IJTXToolbarStateButton).Checked;
                                }
                                catch { }
                                // Events are switched off while Checked is set, so copying the
                                // item's state into the tool triggers no toolbar handler such as
                                // OnToolClick. They are switched back on right after.
                                m_toolbars.EventManager.AllEventsEnabled = false;
                                ((StateButtonTool)popfirst.Tools[i]).Checked = bChecked;
                                m_toolbars.EventManager.AllEventsEnabled = true;
                            }
                        }
                    }

                }
            }
        }

        /// <summary>
        /// Removes every tool in the collection, emptying nested popups first, from the manager's
        /// root Tools and from the key map. Each pass reads index 0, and the loop ends only when
        /// the collection is empty, so removing a tool from the manager must also remove it from
        /// this collection.
        /// </summary>
        private void DeleteTools(ToolsCollection toolsCollection)
        {
            while (toolsCollection.Count > 0)
            {
                ToolBase tool = toolsCollection[0];
                if (tool is PopupMenuTool)
                {
                    DeleteTools(((PopupMenuTool)tool).Tools);
                }
                m_toolbars.Tools.Remove(tool);
                m_toolMap.Remove(tool.Key);
            }
        }

        // This method is a timer callback.  It reads the buttons Enabled state, because when managing
        // multiple tabs, it allows buttons to hook up to views and respond to the particular activity
        // on the tabs, enabling and disabling accordingly.
        private void m_toolTimer_Tick(object sender, EventArgs e)
        {
            // The tick runs every 500 ms. Each tick refreshes the user name panel first, then
            // copies Enabled from each item to each tool placed directly on a toolbar. Tools
            // inside popups are left to BeforeToolDropdown.
            m_pCurrentUser = ConfigurationCache.GetCurrentJTXUser();
            if (m_pCurrentUser != null)
            {
                m_statusBar.Panels[0].Text = m_pCurrentUser.FullName;
            }

            if (m_toolMap == null)
                return;
            try
            {
                for (int i = 0; i < m_toolbars.Toolbars.Count; i++)
                {
                    UltraToolbar toolbar = m_toolbars.Toolbars[i];
                    for (int j = 0; j < toolbar.Tools.Count; j++)
                    {
                        ToolBase tool = toolbar.Tools[j];
                        if (m_toolMap.ContainsKey(tool.Key))
                        {
                            IJTXToolbarItem ipList = m_toolMap[tool.Key];
                            bool bEnabled = false;
                            try
                            {
                                bEnabled = ipList.Enabled;
                            }
                            catch { }
                            tool.SharedProps.Enabled = bEnabled;
                            // Captions are refreshed only for tools that show text, so a button
                            // showing a changing label stays current. Icon-only tools keep the
                            // caption they were built with.
                            if (tool.SharedProps.DisplayStyle == ToolDisplayStyle.ImageAndText)
                            {
                                tool.SharedProps.Caption = ipList.Caption;
                            }
                        }
                    }
                }
            }
            catch (Exception)
            {
            }
        }

        /// <summary>
        /// Linear search over the mapped items by Name. It returns the first match in dictionary
        /// order, or null when nothing matches or the map is empty.
        /// </summary>
        private IJTXToolbarItem FindToolbarItemByName(string name)
        {
            IEnumerator<IJTXToolbarItem> iter = m_toolMap.Values.GetEnumerator();
            while (iter.MoveNext())
            {
                IJTXToolbarItem toolbarItem = iter.Current;
                if (toolbarItem != null && toolbarItem.Name == name)
                {
                    return toolbarItem;
                }
            }
            return null;
        }

        /// <summary>
        /// Save, new-job and find shortcuts look up a command item by name and click it only if it
        /// is a button, and do nothing if it is not found. Focus and tab shortcuts act directly on
        /// the current view.
        /// </summary>
        public void ExecuteCommand(Shortcut eShortcut)
        {
            IJTXToolbarItem pTI = null;
            if (eShortcut == Shortcut.SaveAll)
            {
                pTI = FindToolbarItemByName("ESRI.ArcGIS.JTXUI.Commands.SaveAllCommand");
            }
            else if (eShortcut == Shortcut.CreateSimpleJob)
            {
                pTI = FindToolbarItemByName("ESRI.ArcGIS.JTXUI.Commands.NewSimpleJobCommand");
            }
            else if (eShortcut == Shortcut.FindJob)
            {
                pTI = FindToolbarItemByName("ESRI.ArcGIS.JTXUI.Commands.FindJobCommand");
            }
            else if (eShortcut == Shortcut.FocusOnContents)
            {
                m_ipCurrentView.ContentsPanel.Panel.Focus();
            }
            else if (eShortcut == Shortcut.RotateTabRight)
            {
                // Tab rotation applies only when the current view's panel is a tabbed view. The
                // panel gets focus first when it is also a Control.
                if ((m_ipCurrentView.ViewPanel is IJTXTabbedView) == true)
                {
                    if ((m_ipCurrentView.ViewPanel is Control) == true)
                        ((Control)(m_ipCurrentView.ViewPanel)).Focus();
                    (m_ipCurrentView.ViewPanel as IJTXTabbedView).RotateTabRight();
                }
            }
            else if (eShortcut == Shortcut.RotateTabLeft)
            {
                if ((m_ipCurrentView.ViewPanel is IJTXTabbedView) == true)
                {
                    if ((m_ipCurrentView.ViewPanel is Control) == true)
                        ((Control)(m_ipCurrentView.ViewPanel)).Focus();
                    (m_ipCurrentView.ViewPanel as IJTXTabbedView).RotateTabLeft();
                }
            }
            if (pTI != null)
            {
                if (pTI is IJTXToolbarButton)
                {
                    (pTI as IJTXToolbarButton).OnClick();
                }
            }
        }

        #region Component Designer generated code
        /// <summary>
        /// Required designer variable.
        /// </summary>
        private System.ComponentModel.IContainer components = null;

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            // Disposes only the designer's components container, which holds the toolbars manager
            // and the timer. The base class then disposes child controls.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JTXMainControl));
            Infragistics.Win.UltraWinStatusBar.UltraStatusPanel m_panel0 = new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel();
            Infragistics.Win.UltraWinStatusBar.UltraStatusPanel m_panel1 = new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel();
            Infragistics.Win.UltraWinStatusBar.UltraStatusPanel m_panel2 = new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel();
            Infragistics.Win.UltraWinStatusBar.UltraStatusPanel ultraStatusPanel = new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel();
            this.m_explorerBar = new Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar();
            this.m_viewPanel = new System.Windows.Forms.Panel();
            this.m_splitContainer = new System.Windows.Forms.SplitContainer();
            this.m_toolbars = new Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(this.components);
            this._JTXViewControl_Toolbars_Dock_Area_Left = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._JTXViewControl_Toolbars_Dock_Area_Right = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._JTXViewControl_Toolbars_Dock_Area_Top = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this._JTXViewControl_Toolbars_Dock_Area_Bottom = new Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea();
            this.m_statusBar = new Infragistics.Win.UltraWinStatusBar.UltraStatusBar();
            this.m_toolTimer = new System.Windows.Forms.Timer(this.components);
            ((System.ComponentModel.ISupportInitialize)(this.m_explorerBar)).BeginInit();
            this.m_splitContainer.Panel1.SuspendLayout();
            this.m_splitContainer.Panel2.SuspendLayout();
            this.m_splitContainer.SuspendLayout();
            ((System.ComponentModel.ISupportInitialize)(this.m_toolbars)).BeginInit();
            this.SuspendLayout();
            // 
            // m_explorerBar
            // 
            this.m_explorerBar.BorderStyle = Infragistics.Win.UIElementBorderStyle.SolidWithShadow;
            resources.ApplyResources(this.m_explorerBar, "m_explorerBar");
            this.m_explorerBar.Name = "m_explorerBar";
            this.m_explorerBar.ShowDefaultContextMenu = false;
            this.m_explorerBar.Style = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarStyle.VisualStudio2005Toolbox;
            this.m_explorerBar.ViewStyle = Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarViewStyle.SlimList;
            this.m_explorerBar.GroupClick += new Infragistics.Win.UltraWinExplorerBar.GroupClickEventHandler(this.OnGroupClick_EventHandler);
            // 
            // m_viewPanel
            // 
            this.m_viewPanel.BackColor = System.Drawing.SystemColors.ControlDark;
            this.m_viewPanel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            resources.ApplyResources(this.m_viewPanel, "m_viewPanel");
            this.m_viewPanel.Name = "m_viewPanel";
            this.m_viewPanel.TabStop = true;
            // 
            // m_splitContainer
            // 
            resources.ApplyResources(this.m_splitContainer, "m_splitContainer");
            this.m_splitContainer.Name = "m_splitContainer";
            // 
            // m_splitContainer.Panel1
            // 
            this.m_splitContainer.Panel1.Controls.Add(this.m_explorerBar);
            // 
            // m_splitContainer.Panel2
            // 
            this.m_splitContainer.Panel2.Controls.Add(this.m_viewPanel);
            // 
            // m_toolbars
            // 
            this.m_toolbars.DesignerFlags = 1;
            this.m_toolbars.DockWithinContainer = this;
            this.m_toolbars.ShowFullMenusDelay = 500;
            this.m_toolbars.Style = Infragistics.Win.UltraWinToolbars.ToolbarStyle.VisualStudio2005;
            // 
            // _JTXViewControl_Toolbars_Dock_Area_Left
            // 
            this._JTXViewControl_Toolbars_Dock_Area_Left.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._JTXViewControl_Toolbars_Dock_Area_Left.BackColor = System.Drawing.SystemColors.Control;
            this._JTXViewControl_Toolbars_Dock_Area_Left.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Left;
            this._JTXViewControl_Toolbars_Dock_Area_Left.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._JTXViewControl_Toolbars_Dock_Area_Left, "_JTXViewControl_Toolbars_Dock_Area_Left");
            this._JTXViewControl_Toolbars_Dock_Area_Left.Name = "_JTXViewControl_Toolbars_Dock_Area_Left";
            this._JTXViewControl_Toolbars_Dock_Area_Left.ToolbarsManager = this.m_toolbars;
            // 
            // _JTXViewControl_Toolbars_Dock_Area_Right
            // 
            this._JTXViewControl_Toolbars_Dock_Area_Right.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._JTXViewControl_Toolbars_Dock_Area_Right.BackColor = System.Drawing.SystemColors.Control;
            this._JTXViewControl_Toolbars_Dock_Area_Right.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Right;
            this._JTXViewControl_Toolbars_Dock_Area_Right.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._JTXViewControl_Toolbars_Dock_Area_Right, "_JTXViewControl_Toolbars_Dock_Area_Right");
            this._JTXViewControl_Toolbars_Dock_Area_Right.Name = "_JTXViewControl_Toolbars_Dock_Area_Right";
            this._JTXViewControl_Toolbars_Dock_Area_Right.ToolbarsManager = this.m_toolbars;
            // 
            // _JTXViewControl_Toolbars_Dock_Area_Top
            // 
            this._JTXViewControl_Toolbars_Dock_Area_Top.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._JTXViewControl_Toolbars_Dock_Area_Top.BackColor = System.Drawing.SystemColors.Control;
            this._JTXViewControl_Toolbars_Dock_Area_Top.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Top;
            this._JTXViewControl_Toolbars_Dock_Area_Top.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._JTXViewControl_Toolbars_Dock_Area_Top, "_JTXViewControl_Toolbars_Dock_Area_Top");
            this._JTXViewControl_Toolbars_Dock_Area_Top.Name = "_JTXViewControl_Toolbars_Dock_Area_Top";
            this._JTXViewControl_Toolbars_Dock_Area_Top.ToolbarsManager = this.m_toolbars;
            // 
            // _JTXViewControl_Toolbars_Dock_Area_Bottom
            // 
            this._JTXViewControl_Toolbars_Dock_Area_Bottom.AccessibleRole = System.Windows.Forms.AccessibleRole.Grouping;
            this._JTXViewControl_Toolbars_Dock_Area_Bottom.BackColor = System.Drawing.SystemColors.Control;
            this._JTXViewControl_Toolbars_Dock_Area_Bottom.DockedPosition = Infragistics.Win.UltraWinToolbars.DockedPosition.Bottom;
            this._JTXViewControl_Toolbars_Dock_Area_Bottom.ForeColor = System.Drawing.SystemColors.ControlText;
            resources.ApplyResources(this._JTXViewControl_Toolbars_Dock_Area_Bottom, "_JTXViewControl_Toolbars_Dock_Area_Bottom");
            this._JTXViewControl_Toolbars_Dock_Area_Bottom.Name = "_JTXViewControl_Toolbars_Dock_Area_Bottom";
            this._JTXViewControl_Toolbars_Dock_Area_Bottom.ToolbarsManager = this.m_toolbars;
            // 
            // m_statusBar
            // 
            resources.ApplyResources(this.m_statusBar, "m_statusBar");
            this.m_statusBar.Name = "m_statusBar";
            m_panel0.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic;
            m_panel1.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Automatic;
            m_panel2.SizingMode = Infragistics.Win.UltraWinStatusBar.PanelSizingMode.Spring;
            ultraStatusPanel.Style = Infragistics.Win.UltraWinStatusBar.PanelStyle.ProgressBar;
            this.m_statusBar.Panels.AddRange(new Infragistics.Win.UltraWinStatusBar.UltraStatusPanel[] {
            m_panel0,
            m_panel1,
            m_panel2,
            ultraStatusPanel});
            // 
            // m_toolTimer
            // 
            this.m_toolTimer.Interval = 500;
            this.m_toolTimer.Tick += new System.EventHandler(this.m_toolTimer_Tick);
            // 
            // $this
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.m_splitContainer);
            this.Controls.Add(this._JTXViewControl_Toolbars_Dock_Area_Left);
            this.Controls.Add(this._JTXViewControl_Toolbars_Dock_Area_Right);
            this.Controls.Add(this._JTXViewControl_Toolbars_Dock_Area_Top);
            this.Controls.Add(this._JTXViewControl_Toolbars_Dock_Area_Bottom);
            this.Controls.Add(this.m_statusBar);
            this.Name = "JTXMainControl";
            ((System.ComponentModel.ISupportInitialize)(this.m_explorerBar)).EndInit();
            this.m_splitContainer.Panel1.ResumeLayout(false);
            this.m_splitContainer.Panel2.ResumeLayout(false);
            this.m_splitContainer.ResumeLayout(false);
            ((System.ComponentModel.ISupportInitialize)(this.m_toolbars)).EndInit();
            this.ResumeLayout(false);

        }

        #endregion
        #region UIControls
        // UI Controls
        private Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar m_explorerBar;
        /// <summary>
        /// Right-hand host for the current view's panel, inside Panel2 of the split container.
        /// LoadView empties it and adds the new panel.
        /// </summary>
        private System.Windows.Forms.Panel m_viewPanel;
        private System.Windows.Forms.SplitContainer m_splitContainer;
        /// <summary>
        /// Holds every toolbar and tool. Its root Tools collection is where PopulateMenu registers
        /// tools and where DeleteTools removes them.
        /// </summary>
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsManager m_toolbars;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _JTXViewControl_Toolbars_Dock_Area_Left;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _JTXViewControl_Toolbars_Dock_Area_Right;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _JTXViewControl_Toolbars_Dock_Area_Top;
        private Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea _JTXViewControl_Toolbars_Dock_Area_Bottom;
        /// <summary>
        /// Four panels: user name, database alias, message text (which expands to fill free space),
        /// and a progress bar.
        /// </summary>
        private Infragistics.Win.UltraWinStatusBar.UltraStatusBar m_statusBar;
        /// <summary>
        /// Polling timer with a 500 ms interval. Attach enables it, and each tick runs
        /// m_toolTimer_Tick to refresh the toolbar states.
        /// </summary>
        private System.Windows.Forms.Timer m_toolTimer;
        #endregion
    }

}
