/*
 * Provides the reports view for the JTX application: a contents panel that shows a folder tree of
 * reports, and a view panel that opens reports as docked tabs. JTXReportView.OnCreate creates both
 * panels, attaches them to the application and routes the contents panel's OnReportOpened event to
 * the view panel's OpenReport. The tree is built from each report's slash-separated Hierarchy
 * string. Folder nodes are created as needed, and each report becomes a leaf whose Tag holds the
 * report object. Double-clicking a leaf opens the report: OpenReport first asks for variable
 * values if the report has any, then docks a viewer in a lazily created sub-view manager. A
 * database change re-attaches both panels, which rebuilds the tree.
 */
using ESRI.ArcGIS.esriSystem;
using Infragistics.Win.UltraWinTree;
using System;
using System.Collections.Generic;
using System.Drawing;
using System.Windows.Forms;
using JTX = ESRI.ArcGIS.JTX;
using JTXUI = ESRI.ArcGIS.JTXUI;
using ReportForms = ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI
{
    #region ReportOpenedArgs

    /// <summary>
    /// Carries the report picked in the contents tree to the view that opens it.
    /// </summary>
    public class ReportOpenedArgs : EventArgs 
    {
        private readonly JTX.IJTXReport m_ipReport;
        /// <summary>
        /// ipReport is stored as given; it is not checked for null here.
        /// </summary>
        public ReportOpenedArgs(JTX.IJTXReport ipReport)
        {
            m_ipReport = ipReport;
        }
        public JTX.IJTXReport ReportResults
        {
            get
            {
                return m_ipReport;
            }
        }
    }
    #endregion

    /// <summary>
    /// Signature of the event panelContents raises on a report double-click; JTXReportView handles
    /// it in OnCreate.
    /// </summary>
    public delegate void OnReportOpenedEventHandler(object sender, ReportOpenedArgs e);

    /// <summary>
    /// Owns the contents and view panels of the reports view. Both stay null until OnCreate runs,
    /// so ContentsPanel and ViewPanel return null before then.
    /// </summary>
    internal class JTXReportView : IJTXView, IDisposable
    {
        #region Class Members

        private string m_strName = Properties.Resources.LabelReports;
        private string m_strConfigurationXML = "";
        /// <summary>
        /// Kept so the database-changed handler can re-attach both panels to the same application.
        /// </summary>
        private JTXUI.IJTXApplication m_ipApplication = null;
        private JTXUI.IJTXContentsPanel m_ipContentsPanel = null;
        private JTXUI.IJTXViewPanel m_ipViewPanel = null;

        private Bitmap m_pIcon = null;

        #endregion
        

        #region Constructor

        public JTXReportView()
        {
            // Create the icon for the view
            m_pIcon = Properties.Resources.view_reports;
            // MakeTransparent turns white pixels transparent so the icon blends with the host
            // background.
            if (m_pIcon != null)
                m_pIcon.MakeTransparent(Color.White);
        }

        #endregion

        #region IJTXView Members

        public string Name
        {
            get { return m_strName; }
            set { m_strName = value; }
        }

        public string ConfigurationXML
        {
            set { m_strConfigurationXML = value; }
        }

        public JTXUI.IJTXContentsPanel ContentsPanel
        {
            get 
            {
                return m_ipContentsPanel;
            }
        }

        public JTXUI.IJTXViewPanel ViewPanel
        {
            get 
            { 
                return m_ipViewPanel; 
            }
        }

        #endregion
        #region IJTXProjectView Members

        public Image Icon
        {
            get 
            { 
                return m_pIcon;
            }
        }

        #endregion
        #region IJTXComponent Members

        /// <summary>
        /// The view panel is created before the contents panel. Attaching the contents panel loads
        /// the tree at once, and its report-opened event is sent to the view panel. A null
        /// application throws instead of leaving the panels unset.
        /// </summary>
        public void OnCreate(JTXUI.IJTXApplication ipApplication)
        {
            if (ipApplication != null)
            {
                m_ipApplication = ipApplication;

                // panelView.Attach only stores the application.
                m_ipViewPanel = new panelView();
                m_ipViewPanel.Attach(ipApplication, this);

                // panelContents.Attach loads the report tree from the current database
                // immediately.
                m_ipContentsPanel = new panelContents();
                m_ipContentsPanel.Attach(ipApplication, this);
                (m_ipContentsPanel as panelContents).OnReportOpened += new OnReportOpenedEventHandler(JTXReportView_OnReportOpened);

                // Wire the views database changed event
                ipApplication.OnDatabaseChanged += new JTXUI.OnDatabaseChangedEventHandler(ipApplication_OnDatabaseChanged);
            }
            else
                throw new Exception(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorJTXReportViewNullPointer);
        }

        /// <summary>
        /// Repeats the initial attach: panelContents clears and rebuilds its tree from the new
        /// database, while panelView only updates its stored application, so report tabs already
        /// open stay in place.
        /// </summary>
        private void ipApplication_OnDatabaseChanged(JTXUI.DatabaseEventArgs e)
        {
            m_ipViewPanel.Attach(m_ipApplication, this);
            m_ipContentsPanel.Attach(m_ipApplication, this);
        }

        /// <summary>
        /// If the view panel does not implement IJTXReportView, the cast yields null and nothing is
        /// opened.
        /// </summary>
        private void JTXReportView_OnReportOpened(object sender, ReportOpenedArgs e)
        {
            // open the report tab
            JTXUI.IJTXReportView reportView = m_ipViewPanel as JTXUI.IJTXReportView;
            if (reportView != null)
                reportView.OpenReport(e.ReportResults);
        }
        #endregion
        #region IDisposable Members

        public void Dispose()
        {
            Dispose(true);
        }
        /// <summary>
        /// Only the managed path does work: each panel is disposed if it is a WinForms UserControl;
        /// disposing=false does nothing.
        /// </summary>
        protected virtual void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (m_ipViewPanel is System.Windows.Forms.UserControl)
                    (m_ipViewPanel as System.Windows.Forms.UserControl).Dispose();
                if (m_ipContentsPanel is System.Windows.Forms.UserControl)
                    (m_ipContentsPanel as System.Windows.Forms.UserControl).Dispose();
            }
        }
        #endregion
    }

    #region panelContents
    /// <summary>
    /// Tree of reports grouped into folders by hierarchy path. A report leaf's Tag holds its
    /// IJTXReport, while folder nodes have no Tag; the expand, collapse and double-click handlers
    /// use this to tell them apart.
    /// </summary>
    internal class panelContents : System.Windows.Forms.UserControl, JTXUI.IJTXContentsPanel
    {
        public event OnReportOpenedEventHandler OnReportOpened;

        private JTXUI.IJTXApplication m_ipApplication = null;

        const char splitChar = '/'; // The '/' is the file hiearchy separator for XML

        private System.Drawing.Bitmap m_reportNodeIcon = null;
        private System.Drawing.Bitmap m_reportOpenFolderIcon = null;
        private System.Drawing.Bitmap m_reportCloseFolderIcon = null;

        #region Designer Code

        private System.ComponentModel.IContainer components;
        private UltraTree treeView_reportQueries;

        /// <summary>
        /// Designer layout. It also wires the double-click, collapse and expand handlers to the
        /// tree, and report opening and icon swapping depend on them.
        /// </summary>
        private void InitializeComponent()
        {
            Infragistics.Win.UltraWinTree.UltraTreeColumnSet ultraTreeColumnSet1 = new Infragistics.Win.UltraWinTree.UltraTreeColumnSet();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JTXUI.panelContents));
            this.treeView_reportQueries = new Infragistics.Win.UltraWinTree.UltraTree();
            ((System.ComponentModel.ISupportInitialize)(this.treeView_reportQueries)).BeginInit();
            this.SuspendLayout();
            // 
            // treeView_reportQueries
            // 
            this.treeView_reportQueries.ColumnSettings.RootColumnSet = ultraTreeColumnSet1;
            resources.ApplyResources(this.treeView_reportQueries, "treeView_reportQueries");
            this.treeView_reportQueries.HideSelection = false;
            this.treeView_reportQueries.Name = "treeView_reportQueries";
            this.treeView_reportQueries.NodeConnectorStyle = Infragistics.Win.UltraWinTree.NodeConnectorStyle.None;
            this.treeView_reportQueries.Scrollable = Infragistics.Win.UltraWinTree.Scrollbar.Vertical;
            this.treeView_reportQueries.ShowLines = false;
            this.treeView_reportQueries.MouseDoubleClick += new System.Windows.Forms.MouseEventHandler(this.treeView_reportQueries_MouseDoubleClick);
            this.treeView_reportQueries.AfterCollapse += new Infragistics.Win.UltraWinTree.AfterNodeChangedEventHandler(this.treeView_reportQueries_AfterCollapse);
            this.treeView_reportQueries.AfterExpand += new Infragistics.Win.UltraWinTree.AfterNodeChangedEventHandler(this.treeView_reportQueries_AfterExpand);
            //
            // panelContents
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.treeView_reportQueries);
            this.Name = "panelContents";
            ((System.ComponentModel.ISupportInitialize)(this.treeView_reportQueries)).EndInit();
            this.ResumeLayout(false);
        }
        #endregion

        #region Constructor & Destructor
        /// <summary>
        /// Icons are loaded after InitializeComponent, and white is made transparent in each of the
        /// three.
        /// </summary>
        public panelContents()
        {
            InitializeComponent();
            
            m_reportNodeIcon = Properties.Resources.report_icon;
            m_reportNodeIcon.MakeTransparent(Color.White);
            m_reportOpenFolderIcon = Properties.Resources.open_folder;
            m_reportOpenFolderIcon.MakeTransparent(Color.White);
            m_reportCloseFolderIcon = Properties.Resources.closed_folder;
            m_reportCloseFolderIcon.MakeTransparent(Color.White);
        }

        #endregion
        #region Tree View Functions
        /// <summary>
        /// Load all the JTX report queries from the database
        /// </summary>
        private void LoadReportQueries()
        {
            // Verify that we can connect to a geodatabase
            if (m_ipApplication != null)
            {
                JTX.IJTXDatabase ipDatabase = m_ipApplication.CurrentDatabase;
                if (ipDatabase != null)
                {
                    // Get the configurationManager
                    JTX.IJTXReportManager ipConfigManager = (ipDatabase.ConfigurationManager as JTX.IJTXConfiguration2).ReportManager;
                    // The clear runs only when a current database exists, so with no database the
                    // previous tree is left as it was.
                    treeView_reportQueries.Nodes.Clear();

                    // With no report manager, the tree stays empty after the clear.
                    if (ipConfigManager != null)
                    {
                        // Enum all the reports and add a node for each one
                        JTX.IJTXReportSet ipReportSet = ipConfigManager.GetReports();
                        JTX.IJTXReport ipReport = null;

                        // Reset moves the set's cursor to the start; Next then returns reports
                        // until it returns null.
                        ipReportSet.Reset();
                        while ((ipReport = ipReportSet.Next()) != null)
                            AddReportToTree(ipReport);
                    }
                }
            }
        }

        /// <summary>
        /// Add a report to the tree view
        /// </summary>
        private void AddReportToTree(JTX.IJTXReport ipReport)
        {
            if (ipReport != null)
            {
                // Example: "/Admin/Weekly" is trimmed to "Admin/Weekly" and split into Admin and
                // Weekly, so the report becomes a leaf under Admin > Weekly.
                string hierarchy = ipReport.Hierarchy;

                // A report with an empty hierarchy or name is not added; a message is logged
                // instead.
                if (!string.IsNullOrEmpty(hierarchy) && !string.IsNullOrEmpty(ipReport.Name))
                {
                    // Remove the leading '/' if it exists
                    if (hierarchy[0] == splitChar)
                        hierarchy = hierarchy.Substring(1);

                    // Empty segments become tokens too: a hierarchy of just "/" trims to "" and
                    // yields one empty token, which creates a folder with empty text.
                    Queue<String> tokenQueue = new Queue<string>(hierarchy.Split(splitChar));
                    // The top-level call passes the root collection and no parent node.
                    InsertTreeChildPath(ipReport, null, treeView_reportQueries.Nodes, tokenQueue);
                }
                else
                    m_ipApplication.CurrentDatabase.LogMessage(3, 1000, "Could not load report");
            }
        }

        /// <summary>
        /// Find a child node by name (not case sensitive)
        /// </summary>
        /// <param name="nodeCollection">TreeNodesCollection to enumerate</param>
        /// <param name="strName">Name to search for</param>
        private UltraTreeNode FindNodeByName(TreeNodesCollection nodeCollection, string strName)
        {
            // Returns the first match only, so siblings that differ only in case are treated as
            // the same folder.
            foreach (UltraTreeNode curNode in nodeCollection)
            {
                if (curNode.Text.Equals(strName, StringComparison.OrdinalIgnoreCase))
                    return curNode;
            }
            return null;
        }

        /// <summary>
        /// Insert a report node into the correct folder
        /// </summary>
        /// <param name="ipReport">report to insert into a node</param>
        /// <param name="parentNode">Folder containing the report</param>
        /// <param name="parentNodeCollection">parent nodes collection</param>
        private void InsertTreeChildPath(JTX.IJTXReport ipReport, UltraTreeNode parentNode, TreeNodesCollection parentNodeCollection, Queue<String> tokenQueue)
        {
            // Do we still have tokens to add? add the folders if needed
            if (tokenQueue.Count > 0)
            {
                // Do we already have this folder?
                // Get next token in queue
                string strToken = tokenQueue.Dequeue();

                UltraTreeNode nextNode = null;

                // test to see if we have a parent node collection
                if (parentNodeCollection != null)
                    nextNode = FindNodeByName(parentNodeCollection, strToken);
                else
                    nextNode = (parentNode != null) ? FindNodeByName(parentNode.Nodes, strToken) : null;

                // If token not found, create node, set as parent and recurse.
                if (nextNode != null)
                {
                    // Both branches recurse the same way, descending into the folder that already
                    // exists.
                    if (parentNodeCollection != null)
                        InsertTreeChildPath(ipReport, nextNode, null, tokenQueue);
                    else
                        InsertTreeChildPath(ipReport, nextNode, null, tokenQueue);
                }
                else
                {
                    UltraTreeNode newFolder = new UltraTreeNode();
                    newFolder.Text = strToken;
                    newFolder.LeftImages.Add(m_reportOpenFolderIcon);
                    // A new folder starts expanded, which matches the open-folder icon it is
                    // given.
                    newFolder.Expanded = true;

                    // parentNode is null only on the top-level call, so a folder created there
                    // goes to the tree root.
                    if (parentNode != null)
                        parentNode.Nodes.Add(newFolder);
                    else
                        treeView_reportQueries.Nodes.Add(newFolder);

                    InsertTreeChildPath(ipReport, newFolder, null, tokenQueue);
                }
            }
            else
            {
                // Add the report into the tree as a leaf
                UltraTreeNode reportNode = new UltraTreeNode();
                reportNode.Text = ipReport.Name;
                reportNode.Tag = ipReport;
                reportNode.LeftImages.Add(m_reportNodeIcon);

                // parentNode is not null here: AddReportToTree only calls with a non-empty
                // hierarchy, which gives at least one token, so a folder is always created or
                // found before the leaf.
                parentNode.Nodes.Add(reportNode);
            }
        }

        /// <summary>
        /// Shows the closed-folder icon on folders; report leaves keep the report icon.
        /// </summary>
        private void treeView_reportQueries_AfterCollapse(object sender, NodeEventArgs e)
        {
            // Check folder nodes only
            if (!(e.TreeNode.Tag is JTX.IJTXReport))
            {
                e.TreeNode.LeftImages.Clear();
                e.TreeNode.LeftImages.Add(m_reportCloseFolderIcon);
            }
        }

        /// <summary>
        /// Restores the open-folder icon when a folder expands; report leaves are left unchanged.
        /// </summary>
        private void treeView_reportQueries_AfterExpand(object sender, NodeEventArgs e)
        {
            // Check folder nodes only
            if (!(e.TreeNode.Tag is JTX.IJTXReport))
            {
                e.TreeNode.LeftImages.Clear();
                e.TreeNode.LeftImages.Add(m_reportOpenFolderIcon);
            }
        }
        #endregion

        #region Mouse Events
        /// <summary>
        /// Hit-tests the point in tree coordinates. GetContext climbs from the element under the
        /// cursor, such as a node's text or image, to its node. The result is the node's report, or
        /// null for folders and empty space.
        /// </summary>
        private JTX.IJTXReport CheckIfClickedReport(int x, int y)
        {
            // Get the object at the clicked point
            Infragistics.Win.UIElement element = treeView_reportQueries.UIElement.ElementFromPoint(new System.Drawing.Point(x, y));
            if (element != null)
            {
                // Get the node if it is one
                UltraTreeNode node = element.GetContext(typeof(UltraTreeNode)) as UltraTreeNode;
                if (node != null)
                {
                    // The report is the tag for the node
                    return node.Tag as JTX.IJTXReport;
                }
            }

            return null;
        }
        #endregion

        #region Double Click Event
        /// <summary>
        /// Only a left-button double-click on a report leaf raises OnReportOpened, and only when
        /// there is a subscriber.
        /// </summary>
        private void treeView_reportQueries_MouseDoubleClick(object sender, MouseEventArgs e)
        {
            if (e.Button == MouseButtons.Left)
            {
                // check if the node is selected
                JTX.IJTXReport ipReport = CheckIfClickedReport(e.X, e.Y);

                if (ipReport != null && OnReportOpened != null)
                    OnReportOpened(this, new ReportOpenedArgs(ipReport));
            }
        }
        #endregion

        #region IJTXContentsPanel Members

        /// <summary>
        /// The control itself is the panel the application hosts.
        /// </summary>
        public Control Panel
        {
            get { return this; }
        }

        /// <summary>
        /// ipView is not used here; each call reloads the whole tree from the application's current
        /// database.
        /// </summary>
        public void Attach(JTXUI.IJTXApplication ipApplication, JTXUI.IJTXView ipView)
        {
            m_ipApplication = ipApplication;

            LoadReportQueries();
        }
        #endregion

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }
    }
    #endregion

    /// <summary>
    /// Tree or list view of the tabs
    /// </summary>
    #region panelView
    internal class panelView : UserControl, JTXUI.IJTXViewPanel, JTXUI.IJTXReportView, JTXUI.IJTXTabbedView
    {
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(JTXUI.panelView));
            this.SuspendLayout();
            // 
            // panelView
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Name = "panelView";
            this.ResumeLayout(false);
        }

        /// <summary>
        /// The application's Owner is used as the parent window of the report-variables dialog.
        /// </summary>
        private JTXUI.IJTXApplication m_ipApplication = null;
        /// <summary>
        /// Created on the first OpenReport, so RotateTabLeft and RotateTabRight do nothing until a
        /// report has been opened.
        /// </summary>
        private JTXUI.JTXSubViewManager m_subviewManager = null;
        private System.Drawing.Bitmap m_reportIcon = null;

        #region Designer Code
        private System.ComponentModel.IContainer components;

        #endregion

        #region Constructor & Destructor
        public panelView()
        {
            InitializeComponent();

            // Create the icon for the report
            m_reportIcon = Properties.Resources.report_icon;
            m_reportIcon.MakeTransparent(Color.White);
        }

        #endregion

        public void RotateTabLeft()
        {
            if (m_subviewManager != null)
                m_subviewManager.RotateTabLeft();
        }

        public void RotateTabRight()
        {
            if (m_subviewManager != null)
                m_subviewManager.RotateTabRight();
        }

        #region IJTXViewPanel Members

        /// <summary>
        /// Only stores the application; JTXReportView calls this again when the database changes.
        /// </summary>
        public void Attach(JTXUI.IJTXApplication ipApplication, JTXUI.IJTXView ipView)
        {
            m_ipApplication = ipApplication;
        }

        #endregion
        #region IJTXView Members
        /// <summary>
        /// The panel holds no editable state, so the dirty, undo, redo and save members report
        /// false and do nothing.
        /// </summary>
        public bool IsDirty
        {
            get { return false; }
        }

        public bool CanUndo
        {
            get { return false; }
        }

        public bool CanRedo
        {
            get { return false; }
        }

        public bool CanSave
        {
            get { return false; }
        }

        public void Save()
        {

        }

        public void SaveAll()
        {

        }

        public void Undo()
        {

        }

        public void Redo()
        {

        }
        #endregion
        #region IJTXReportView
        /// <summary>
        /// ipReport must not be null, because its Title and Name are read at the end. The values
        /// dialog appears only when the report implements IJTXReportVariables and has at least one
        /// variable. The entered values are written back to the report before the viewer is
        /// created.
        /// </summary>
        public void OpenReport(JTX.IJTXReport ipReport)
        {
            // show the reports dialog for reports that have variables
            JTX.IJTXReportVariables ipVariables = ipReport as JTX.IJTXReportVariables;

            IPropertySet ipSet = null;
            if (ipVariables != null)
                ipSet = ipVariables.ReportVariables;

            if (ipSet != null && ipSet.Count > 0)
            {
                frmGetReportValues reportValuesForm = new frmGetReportValues();

                reportValuesForm.Values = ipSet;
                reportValuesForm.StartPosition = FormStartPosition.CenterParent;

                // Any result other than OK, such as Cancel, returns without opening a tab.
                if (reportValuesForm.ShowDialog(m_ipApplication.Owner as IWin32Window) != DialogResult.OK)
                    return;

                ipVariables.ReportVariableValues = reportValuesForm.Values;
            }

            // Each call creates a new viewer control for the report.
            ReportForms.ReportViewerControl reportViewer = new ReportForms.ReportViewerControl();
            reportViewer.ShowExportOption = true;
            reportViewer.Report = ipReport;

            // Create a subview if neceesary
            if (m_subviewManager == null)
                m_subviewManager = new JTXUI.JTXSubViewManager(this, true/*AllowDock*/, false/*m_allowReorder*/, false/*m_allowSort*/);

            // The viewer is docked at the top with the report's Title and Name and the report
            // icon; the sub-view manager hosts it inside this panel.
            m_subviewManager.DockControl(reportViewer, ipReport.Title, ipReport.Name, JTXUI.IJTXSubViewManagerDockLocation.eTop, 0, m_reportIcon, 800, 600, false, "");
        }

        #endregion
        #region IDisposable Members

        /// <summary>
        /// Disposes the designer components and the sub-view manager, if one was created, before
        /// the base control.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }

                if (m_subviewManager != null)
                    m_subviewManager.Dispose();
            }

            base.Dispose(disposing);
        }

        #endregion
    }
    #endregion
}
