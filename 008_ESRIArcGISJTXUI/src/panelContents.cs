using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTXUI.JTXShared;
using ESRI.ArcGIS.JTXUI.QueryBuilder;
using Infragistics.Win.UltraWinTree;
using Microsoft.Win32;
using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.IO;
using System.Windows.Forms;
using System.Xml;
using System.Xml.Xsl;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Contents panel that shows the public and user query trees plus a Search node for temporary
    /// queries. Clicks run queries and raise OnJobQueryChanged, and the context menu acts on
    /// m_pseudoSelectedNode.
    /// </summary>
    public class panelContents : System.Windows.Forms.UserControl, IJTXContentsPanel, IJTXJobContentsPanel
    {
        private IJTXApplication m_ipApplication;
        private IJTXView m_ipParentView;

        public event OnJobQueryChangedEventHandler OnJobQueryChanged;

        private Bitmap m_iconClosedFolder;          // Closed Folder
        private Bitmap m_iconOpenFolder;            // Open Folder
        private Bitmap m_iconQuery;                 // FYI Query icon

        //I created these two list to make sure the user that is running the jtx desktop application will have access to the queries that created before the Active Directory setup.
        private List<int> m_userQueryContainerLookup;
        /// <summary>
        /// IDs of queries under the user's container. Only these can be edited or deleted from the
        /// menu.
        /// </summary>
        private List<int> m_userQueryLookup;
        /// <summary>
        /// -1 means no default query is stored for the current database.
        /// </summary>
        private int defaultQueryID = -1; //Identify the current job query id of the default query created by user;
        /// <summary>
        /// Tree node for the stored default query, or null when none was found in the tree.
        /// </summary>
        private UltraTreeNode defaultQueryNode;

        /*
         * Following are nodes which are used for keeping track of specific nodes in the
         * tree, such as the node that was last clicked on, or the "Search" temporary node.
         */
        UltraTreeNode m_pseudoSelectedNode;     // Node that was last selected (right-clicked folders/query)
        UltraTreeNode m_searchTreeNode;         // Node that contains temporary queries that are created by using the "Search" button
        /// <summary>
        /// Last query run from this panel. RunLastJobQuery re-runs it and CSV export reuses its
        /// displayed results.
        /// </summary>
        IJTXQuery m_ipLastQueryExecuted;

        private System.ComponentModel.IContainer components;
        private UltraTree m_tree;
        private System.Windows.Forms.ContextMenuStrip contextMenu_jobQuery;
        private System.Windows.Forms.ToolStripMenuItem menuItem_view;                   // View the information about the query/query folder
        private System.Windows.Forms.ToolStripMenuItem menuItem_new;                    // Drop down menu showing choices for creating a new folder or query
        private System.Windows.Forms.ToolStripMenuItem menuItem_newContainer;           // Create new query folder (container)
        private System.Windows.Forms.ToolStripMenuItem menuItem_newQuery;               // Create new query. This is pops up the query builder window
        private System.Windows.Forms.ToolStripMenuItem menuItem_edit;                   // Edit the query (query builder) or folder name
        private System.Windows.Forms.ToolStripMenuItem menuItem_delete;                  // Delete the query or folder
        private System.Windows.Forms.ToolStripMenuItem menuItem_store;                   // Make the query permanent (stores the query in the database)
        private System.Windows.Forms.ToolStripMenuItem menuItem_exportToCSV;
        private System.Windows.Forms.ToolStripMenuItem menuItem_makeDefault;

        private System.Windows.Forms.ToolStripSeparator toolStripSeparator1;
        #region constructors

        /// <summary>
        /// Constructor for panelContents
        /// </summary>
        public panelContents()
        {
            // Designer required
            InitializeComponent();

            // Load bitmaps
            m_iconClosedFolder = Properties.Resources.CloseFolderBitmap;
            m_iconOpenFolder = Properties.Resources.OpenFolderBitmap;
            m_iconQuery = Properties.Resources.QueryBitmap;

            // Make the background of each bitmap transparent (color shown is the images transparent color)
            m_iconClosedFolder.MakeTransparent(m_iconClosedFolder.GetPixel(0, 0));
            m_iconOpenFolder.MakeTransparent(m_iconOpenFolder.GetPixel(0, 0));
            m_iconQuery.MakeTransparent(m_iconQuery.GetPixel(0, 0));
        }

        #endregion constructors

        /// <summary>
        /// This method is called when the third view on the right is loaded (configurable).
        /// Fills the tree with folders, subfolders and queries.
        /// </summary>
        private void LoadJobQueries()
        {
            // Make sure that the Application is not null
            if (m_ipApplication != null)
            {
                // Get the Database but make sure that it is not null
                IJTXDatabase ipDatabase = m_ipApplication.CurrentDatabase;
                // This must run before the containers are expanded. ExpandQueryContainerNode
                // compares each query's ID with defaultQueryID to find defaultQueryNode, so
                // running it later would leave the default unmatched for this load.
                SetupDefaultQuery();
                if (ipDatabase != null)
                {
                    // Get the Configuration Cache for getting the users queries
                    IJTXConfiguration ipConfigurationCache = ipDatabase.ConfigurationManager;

                    // Get the users name
                    IJTXJobQueryContainer ipPublicQueryContainer = ipConfigurationCache.GetPublicQueryContainer();
                    string strSystemUser = ConfigurationCache.GetCurrentSystemUser(true);
                    IJTXJobQueryContainer ipUserQueryContainer = ipConfigurationCache.GetUserQueryContainer(strSystemUser);

                    //We need to create new list to hold the id for the queries under user and public container.
                    //This should prevent from display same query item during view queries and search queries without requireing
                    //from current user.
                    if (m_userQueryContainerLookup == null)
                    {
                        m_userQueryContainerLookup = new List<int>();
                    }
                    else
                    {
                        m_userQueryContainerLookup.Clear();
                    }

                    if (m_userQueryLookup == null)
                    {
                        m_userQueryLookup = new List<int>();
                    }
                    else
                    {
                        m_userQueryLookup.Clear();
                    }

                    // Check and set the names of the Query Containers if they haven't been yet, and store them
                    if (ipPublicQueryContainer.Name.Length == 0)
                    {
                        ipPublicQueryContainer.Name = Properties.Resources.LabelPublicQueries;
                        ipPublicQueryContainer.Store();
                    }
                    if (ipUserQueryContainer.Name.Length == 0)
                    {
                        ipUserQueryContainer.Name = Properties.Resources.LabelUserQueries;
                        ipUserQueryContainer.Store();
                    }

                    // Clear the root nodes of the tree
                    m_tree.Nodes.Clear();

                    // Expand the user's queries, which will recursively go through and expand every sub folder
                    ExpandQueryContainerNode(null, ipPublicQueryContainer, false);  //Publice container
                    ExpandQueryContainerNode(null, ipUserQueryContainer, true);      //User container
                }

                // Search Results folder always needs to be at the bottom
                m_searchTreeNode = AddSearchNodeToTree(m_searchTreeNode);

            }
            // This runs even when no application is attached. When no tree node matched the stored
            // default ID, listeners get null arguments and the previous results are replaced.
            if (!LoadDefaultQuery())
            {
                if (OnJobQueryChanged != null)
                    OnJobQueryChanged(this, null);
            }
        }
        /// <summary>
        /// This method will setup the Default Query by seeing if the user currently logged in has
        /// a default query.
        /// </summary>
        private void SetupDefaultQuery()
        {
            // The tree is about to be rebuilt, so any earlier node reference would point at a
            // removed node.
            defaultQueryNode = null;
            // The key is opened writable. When the key does not exist, defaultQueryID keeps
            // whatever value it held before this call.
            RegistryKey jtx = Registry.CurrentUser.OpenSubKey(Constants.CURRENT_USER_JTX_KEY + "\\" + "DefaultQuery", true);
            if (jtx != null)
            {
                string database_alias = m_ipApplication.CurrentDatabase.Alias;
                object regEntry = jtx.GetValue(database_alias);
                if (regEntry != null)
                {
                    // The value is unboxed directly as int. That matches what
                    // menuItem_makeDefault_Click writes, but a value stored under another registry
                    // kind would throw here.
                    defaultQueryID = (int)regEntry;
                }
                else
                {
                    defaultQueryID = -1;
                    defaultQueryNode = null;
                }
            }
        }

        /// <summary>
        /// This method will run the default query if the user has one, that was set using the 
        /// Set Default Option.
        /// Returns true if the default query was run
        /// Returns false if the default query does not exist in the tree
        /// </summary>
        /// <returns></returns>
        private bool LoadDefaultQuery()
        {
            if (defaultQueryNode != null)
            {
                IJTXJobQuery ipJobQuery = defaultQueryNode.Tag as IJTXJobQuery;
                // Exceptions from running the query are not caught here and propagate out of
                // LoadJobQueries and Attach.
                IJTXQueryResults ipResults = new JTXQueryResults(m_ipApplication, ipJobQuery); //this throws exceptions
                m_ipLastQueryExecuted = ipJobQuery;
                defaultQueryNode.Selected = true;
                // The second argument is true only when the query carries a non-blank OrderBy.
                OnJobQueryChanged(this, new JobQueryChangedArgs(ipResults, ipJobQuery != null && !String.IsNullOrWhiteSpace(ipJobQuery.OrderBy)));
                return true;
            }
            return false;
        }

        /// <summary>
        /// This method actually goes through each and every folder and subfolder, adding them to the tree.
        /// Recursion is used to expand each subfolder. Sub folders are added first to each folder, and then 
        /// the queries of the folder are added
        /// </summary>
        /// <param name="parentNode">
        /// The parent node of the current model object that is being added to the tree, to expand the folders/queries
        /// </param>
        /// <param name="ipContainer">
        /// Current query container that should be expanded
        /// </param>
        /// <param name="bUserQuery">
        /// True if it is the user's query
        /// False if it is a public query
        /// </param>
        private UltraTreeNode ExpandQueryContainerNode(UltraTreeNode parentNode, IJTXJobQueryContainer ipContainer, bool bUserQuery)
        {
            // The node that will be added to the tree
            UltraTreeNode ipNewChildNode = AddContainerQueryNodeToTree(parentNode, ipContainer);

            //If ture, we update the lookup.
            if (bUserQuery)
            {
                // The user root container's own ID is included, so New is offered on it.
                m_userQueryContainerLookup.Add(ipContainer.ID);
            }
            
            // Recursively drill in to go through the sub containers

            IJTXJobQueryContainerSet ipSubContainers = ipContainer.SubContainers;
            int iSubQueryCount = ipSubContainers.Count; 
            for (int i = 0; i < iSubQueryCount; i++)
            {
                IJTXJobQueryContainer ipSubContainer = ipSubContainers[i];
                // Add this node, and any sub queries/folders
                ExpandQueryContainerNode(ipNewChildNode, ipSubContainer, bUserQuery);
            }

            // scribble all of the Leaf Queries for the container
            IJTXJobQuerySet ipQuerySet = ipContainer.Queries;

            int iJobQueryCount = ipQuerySet.Count;
            for (int i = 0; i < iJobQueryCount; i++)
            {
                IJTXJobQuery ipJobQuery = ipQuerySet[i];
                UltraTreeNode ipJobQueryNode = AddJobQueryNodeToTree(ipNewChildNode, ipJobQuery);
                // If an ID appears more than once, the last matching node becomes the default.
                if (defaultQueryID == ipJobQuery.ID)
                    defaultQueryNode = ipJobQueryNode;
                if (bUserQuery)
                {
                    m_userQueryLookup.Add(ipJobQuery.ID);
                }
            }
            // Expand the current node because it contains queries
            ipNewChildNode.Expanded = true;
            return ipNewChildNode;
        }

        /// <summary>
        /// Addes a query folder to the tree
        /// </summary>
        /// <param name="parentNode">
        /// Parent node to attach this sub tree to
        /// </param>
        /// <param name="ipContainer">
        /// Current Query Container that is being created as a node in the tree
        /// </param>
        /// <returns>
        /// New node that just has been added to the tree
        /// </returns>
        private UltraTreeNode AddContainerQueryNodeToTree(UltraTreeNode parentNode, IJTXJobQueryContainer ipContainer)
        {
            if (ipContainer != null)
            {
                // Create a new node and insert it into the tree
                UltraTreeNode ipNewChildNode = new UltraTreeNode();
                ipNewChildNode.Text = ipContainer.Name;
                ipNewChildNode.Tag = ipContainer;
                ipNewChildNode.LeftImages.Add(m_iconOpenFolder);
                // Children of every folder are kept in ascending order, so the order subfolders
                // and queries are added in does not fix where they show.
                ipNewChildNode.Nodes.Override.Sort = SortType.Ascending;
                ipNewChildNode.Nodes.Override.SortComparer = StringComparer.CurrentCultureIgnoreCase;

                if (parentNode != null)
                {
                    parentNode.Nodes.Add(ipNewChildNode);
                }
                else
                {
                    m_tree.Nodes.Add(ipNewChildNode);
                }
                return ipNewChildNode;
            }
            return null;
        }

        /// <summary>
        /// Adds a query to the node tree
        /// </summary>
        /// <param name="parentNode">
        /// Parent node to attach this sub tree to
        /// </param>
        /// <param name="ipQuery">
        /// Current FYI Job Query that is being created as a node in the tree
        /// </param>
        /// <returns>
        /// The query node that was just created
        /// </returns>
        private UltraTreeNode AddJobQueryNodeToTree(UltraTreeNode parentNode, IJTXJobQuery ipQuery)
        {
            return AddObjectNodeToTree(parentNode, ipQuery, ipQuery.Name);
        }

        /// <summary>
        /// Adds a query to the node tree
        /// </summary>
        /// <param name="parentNode">
        /// Parent node to attach this sub tree to
        /// </param>
        /// <param name="ipQuery">
        /// Current FYI Job Query that is being created as a node in the tree
        /// </param>
        /// <returns>
        /// The query node that was just created
        /// </returns>
        private UltraTreeNode AddQueryNodeToTree(UltraTreeNode parentNode, IJTXTempJobQuery ipQuery, string strName)
        {
            return AddObjectNodeToTree(parentNode, ipQuery, strName);
        }

        /// <summary>
        /// Adds an object to the node tree
        /// </summary>
        /// <param name="parentNode">
        /// Parent node to attach this sub tree to
        /// </param>
        /// <param name="obj">
        /// Current object that will be attached to the node
        /// </param>
        /// <param name="strNodeText">
        /// Text that will be displayed on the node that is created
        /// </param>
        /// <returns>
        /// The node that has been created and added to the tree
        /// </returns>
        private UltraTreeNode AddObjectNodeToTree(UltraTreeNode parentNode, object obj, string strNodeText)
        {
            if (obj != null)
            {
                UltraTreeNode ipNewChildNode = new UltraTreeNode();
                ipNewChildNode.Text = strNodeText;
                ipNewChildNode.Tag = obj;
                ipNewChildNode.LeftImages.Add(m_iconQuery);
                // parentNode must be non-null. Queries are only ever added under a folder or the
                // Search node, never at the root.
                parentNode.Nodes.Add(ipNewChildNode);
                return ipNewChildNode;
            }
            return null;
        }

        /// <summary>
        /// Adds the Search node tree that is the temporary location at the bottom of
        /// the tree for temporary queries
        /// </summary>
        /// <param name="defaultNode">
        /// Existing Search node to add back to the tree, or null to create a new one
        /// </param>
        /// <returns>
        /// The Search node that was added to the tree
        /// </returns>
        private UltraTreeNode AddSearchNodeToTree(UltraTreeNode defaultNode)
        {
            // Create a new node and insert it into the tree
            UltraTreeNode ipNewChildNode = null;
            if (defaultNode == null)
            {
                ipNewChildNode = m_tree.Nodes.Add(Properties.Resources.SearchesQuery);
            }
            else
            {
                // Re-adding the kept node preserves its temporary queries as children.
                m_tree.Nodes.Add(defaultNode);
                ipNewChildNode = defaultNode;
                // The images are cleared first so the folder icon added below is not doubled.
                ipNewChildNode.LeftImages.Clear();
            }

            ipNewChildNode.LeftImages.Add(m_iconOpenFolder);
            // A null Tag keeps the Search node from matching any of the click tests, and the
            // expand and collapse handlers treat it as a folder.
            ipNewChildNode.Tag = null;
            ipNewChildNode.Expanded = true;
            return ipNewChildNode;
        }

        #region Utility

        /// <summary>
        /// Depth-first, in tree order: returns the first node holding a saved job query, or null.
        /// Temporary queries are skipped.
        /// </summary>
        private UltraTreeNode FindFirstQueryNode(TreeNodesCollection nodes)
        {
            int iNodeCount = nodes.Count;
            for (int i = 0; i < iNodeCount; i++)
            {
                UltraTreeNode ipNode = nodes[i];
                if (ipNode.Tag is IJTXJobQuery)
                {
                    return ipNode;
                }
                else if (ipNode.Nodes.Count > 0)
                {
                    UltraTreeNode ipQueryNode = FindFirstQueryNode(ipNode.Nodes);
                    if (ipQueryNode != null)
                    {
                        return ipQueryNode;
                    }
                }
            }
            return null;
        }
        #endregion Utility

        /// <summary>
        /// Checks if the user clicked on a Job Query.
        /// Sets the SelectedNode variable to be the current node that is selected
        /// </summary>
        /// <param name="x">
        /// X coordinate that was clicked on
        /// </param>
        /// <param name="y">
        /// Y coordinate that was clicked on
        /// </param>
        /// <returns>
        /// Job query clicked on, or null if none were clicked on
        /// </returns>
        private IJTXJobQuery CheckIfClickedJobQuery(int x, int y)
        {
            // CheckClick also records the node under the point, even when its Tag is not a job
            // query.
            object obj = CheckClick(x, y);
            if (obj != null)
            {
                return obj as IJTXJobQuery;
            }
            return null;
        }

        /// <summary>
        /// Checks if the user clicked on a Query Container (folder).
        /// Sets the SelectedNode variable to be the current node that is selected
        /// </summary>
        /// <param name="x">
        /// X coordinate that was clicked on
        /// </param>
        /// <param name="y">
        /// Y coordinate that was clicked on
        /// </param>
        /// <returns>
        /// Query container clicked on, or null if none were clicked on
        /// </returns>
        private IJTXJobQueryContainer CheckIfClickedQueryContainer(int x, int y)
        {
            object obj = CheckClick(x, y);
            if (obj != null)
            {
                return obj as IJTXJobQueryContainer;
            }
            return null;
        }

        /// <summary>
        /// Checks if the user clicked on one of the temp queries.
        /// Sets the SelectedNode variable to be the current node that is selected
        /// </summary>
        /// <param name="x">
        /// X coordinate that was clicked on
        /// </param>
        /// <param name="y">
        /// Y coordinate that was clicked on
        /// </param>
        /// <returns>
        /// Temp query clicked on, or null if none were clicked on
        /// </returns>
        private IJTXTempJobQuery CheckIfClickedQuery(int x, int y)
        {
            object obj = CheckClick(x, y);
            if (obj != null)
            {
                return obj as IJTXTempJobQuery;
            }
            return null;
        }

        /// <summary>
        /// Checks if a user clicked on any node in the TreeView
        /// </summary>
        /// <param name="x">
        /// X coordinate that was clicked on
        /// </param>
        /// <param name="y">
        /// Y coordinate that was clicked on
        /// </param>
        /// <returns>
        /// Contents of a node, or null if no node was clicked on
        /// </returns>
        private object CheckClick(int x, int y)
        {
            // MouseEventArgs coordinates are relative to the tree, which is what ElementFromPoint
            // expects.
            Infragistics.Win.UIElement element = m_tree.UIElement.ElementFromPoint(new Point(x, y));
            if (element != null)
            {
                UltraTreeNode node = element.GetContext(typeof(UltraTreeNode)) as UltraTreeNode;
                if (node != null)
                {
                    // Every check that hits a node, on left or right click, moves
                    // m_pseudoSelectedNode. The menu handlers act on this node, not on the tree's
                    // selected node.
                    m_pseudoSelectedNode = node;
                    return m_pseudoSelectedNode.Tag;
                }
            }
            return null;
        }

        /// <summary>
        /// This method is called whenever a user clicks on one of the nodes in the
        /// tree view on the right (by default). This is called for left AND right 
        /// button clicks. Left clicks update the tags in the right pane if on a Query.
        /// Right clicks show the pop up context menu with different menu items
        /// depending on what was clicked on.
        /// </summary>
        /// <param name="sender">
        /// The tree view that is being clicked on
        /// </param>
        /// <param name="e">
        /// Contains which node and which button was clicked
        /// </param>
        private void Tree_MouseClick(object sender, MouseEventArgs e)
        {
            // Make sure only the left nor right button was clicked on
            if (e.Button == MouseButtons.Left || e.Button == MouseButtons.Right)
            {
                IJTXJobQuery ipJobQuery = null;
                IJTXJobQueryContainer ipContainer = null;
                IJTXTempJobQuery ipTempJobQuery = null;
                
                // Left clicking on a query performs the search
                if ((ipJobQuery = CheckIfClickedJobQuery(e.X, e.Y)) != null)
                {
                    if (e.Button == MouseButtons.Left && OnJobQueryChanged != null)
                    {
                        IJTXQueryResults ipResults = null;
                        try
                        {
                            ipResults = new JTXQueryResults(m_ipApplication, ipJobQuery);
                            m_ipLastQueryExecuted = ipJobQuery;
                        }
                        catch (Exception ex)
                        {
                            MessageBox.Show(this, ex.Message);
                            // Listeners still get the event, with null results.
                            // m_ipLastQueryExecuted keeps the previous query, so a re-run or
                            // export does not use the failed one.
                            ipResults = null;
                        }
                        OnJobQueryChanged(this, new JobQueryChangedArgs(ipResults, ipJobQuery != null && !String.IsNullOrWhiteSpace(ipJobQuery.OrderBy)));
                    }
                    // Right clicking on a query pops up the Edit/Create/Manage context menu
                    else if (e.Button == MouseButtons.Right)
                    {
                        // Edit and delete are offered only for queries found under the user's
                        // container.
                        bool bUserQuery = m_userQueryLookup.Contains(ipJobQuery.ID);
                        menuItem_view.Visible = true;
                        menuItem_new.Visible = false;
                        menuItem_edit.Visible = bUserQuery;
                        menuItem_delete.Visible = bUserQuery;
                        menuItem_store.Visible = false;
                        
                        // The chained assignment shows the separator, export and make-default
                        // items together.
                        bool bEnableMakeDefault = toolStripSeparator1.Visible = menuItem_exportToCSV.Visible = menuItem_makeDefault.Visible = true;
                        // The check mark shows whether this node is the stored default for the
                        // current database.
                        if (defaultQueryNode == m_pseudoSelectedNode)
                        {
                            menuItem_makeDefault.Checked = true;
                        }
                        else
                        {
                            menuItem_makeDefault.Checked = false;
                        }

                        contextMenu_jobQuery.Show(m_tree, new Point(e.X, e.Y));
                    }
                }
                else
                {
                    // User right clicking on a Folder displays a different context menu
                    if (e.Button == MouseButtons.Right)
                    {
                        if ((ipContainer = CheckIfClickedQueryContainer(e.X, e.Y)) != null)
                        {
                            bool bUserQuery = m_userQueryContainerLookup.Contains(ipContainer.ID);
                            // Only the public and user root containers have no Parent. Roots
                            // cannot be viewed, edited or deleted from the menu.
                            bool bProperContainer =  ipContainer.Parent != null;
                            menuItem_view.Visible = bProperContainer;
                            // New folders and queries can be created only inside the user's own
                            // tree, so everything created here belongs in the user lookups.
                            menuItem_new.Visible = bUserQuery;
                            menuItem_edit.Visible = bProperContainer & bUserQuery;
                            menuItem_delete.Visible = bProperContainer & bUserQuery;
                            menuItem_store.Visible = false;
                            
                            // Folders can be neither exported nor made the default
                            bool bEnableMakeDefault = toolStripSeparator1.Visible = menuItem_exportToCSV.Visible = menuItem_makeDefault.Visible = false;
                            
                            contextMenu_jobQuery.Show(m_tree, new Point(e.X, e.Y));
                            // Returning here keeps the temporary-query test below from running for
                            // a folder click.
                            return;
                        }
                    }
                    // Not clicking on a query or container, so it must be clicking on the "Results" folder
                    if ((ipTempJobQuery = CheckIfClickedQuery(e.X, e.Y)) != null)
                    {
                        // Left clicking runs the query for that particular temp query
                        if (e.Button == MouseButtons.Left && OnJobQueryChanged != null)
                        {
                            IJTXQueryResults ipResults = new JTXQueryResults(m_ipApplication);
                            try
                            {
                                ipResults.XML = ipTempJobQuery.JobQuery.EvaluateXML();
                                m_ipLastQueryExecuted = ipTempJobQuery.JobQuery;
                            }
                            catch (System.Exception)
                            {
                                MessageBox.Show(this, Properties.Resources.InvalidQuery, Properties.Resources.InvalidQueryCaption, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                                ipResults.XML = null;
                            }
                            // Listeners are told only when evaluation produced XML. A failed
                            // temporary query leaves the current results on screen.
                            if (!String.IsNullOrEmpty(ipResults.XML))
                            {
                                OnJobQueryChanged(this, new JobQueryChangedArgs(ipResults,
                                    ipTempJobQuery.JobQuery != null && !String.IsNullOrWhiteSpace(ipTempJobQuery.JobQuery.OrderBy)));
                            }
                        }
                        // Right clicking displays a context menu where a user can save the query,
                        // which makes it permanent and stores the query in the database
                        else if (e.Button == MouseButtons.Right)
                        {
                            // Storing or deleting a temporary query needs the manage-query
                            // privilege. New and edit never apply to it.
                            bool bManagePrivilege = ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_MANAGE_QUERY);
                            menuItem_view.Visible = false;
                            menuItem_new.Visible = false;
                            menuItem_edit.Visible = false;
                            menuItem_delete.Visible = bManagePrivilege;
                            menuItem_store.Visible = bManagePrivilege;
                            toolStripSeparator1.Visible = menuItem_exportToCSV.Visible = true;

                            // Only saved queries can be made the default.
                            menuItem_makeDefault.Visible = false;

                            contextMenu_jobQuery.Show(m_tree, new Point(e.X, e.Y));
                        }
                    }
                }
            }
        }

        /// <summary>
        /// Changes the left image that are the node icons to the right image (closed
        /// folder to an open folder with paper images)
        /// </summary>
        /// <param name="sender">
        /// Object that triggered the method
        /// </param>
        /// <param name="e">
        /// Contains the node that was expanded
        /// </param>
        private void Tree_OnAfterExpand(object sender, NodeEventArgs e)
        {
            // Testing for query types, rather than for containers, lets the Search node also
            // switch between folder icons.
            if (!(e.TreeNode.Tag is IJTXJobQuery) && !(e.TreeNode.Tag is IJTXTempJobQuery))
            {
                e.TreeNode.LeftImages.Clear();
                e.TreeNode.LeftImages.Add(m_iconOpenFolder);
            }
        }

        /// <summary>
        /// Changes the left node icons to the right icons (Open folder to closed folder)
        /// </summary>
        /// <param name="sender">
        /// Object that triggered the event
        /// </param>
        /// <param name="e">
        /// Contains the node that was collapsed
        /// </param>
        private void Tree_OnAfterCollapse(object sender, NodeEventArgs e)
        {
            if (!(e.TreeNode.Tag is IJTXJobQuery) && !(e.TreeNode.Tag is IJTXTempJobQuery))
            {
                e.TreeNode.LeftImages.Clear();
                e.TreeNode.LeftImages.Add(m_iconClosedFolder);
            }
        }

        #region IJTXContentsPanel Implementation

        /// <summary>
        /// Gets the user control that was created
        /// </summary>
        public Control Panel
        {
            get
            {
                return this;
            }
        }

        /// <summary>
        /// First fired event that is fired when the application is starting up. Adds
        /// all Job Queries to the current tree
        /// </summary>
        /// <param name="ipApplication">
        /// The current JTX Application that the user has opened up (JTXDesktop.jtx)
        /// </param>
        /// <param name="ipView">
        /// The view that contains the current panel
        /// </param>
        public void Attach(IJTXApplication ipApplication, IJTXView ipView)
        {
            m_ipApplication = ipApplication;
            m_ipParentView = ipView;

            // Temporary searches are dropped when the panel is attached again. They are kept
            // across reloads triggered by storing a query.
            if(m_searchTreeNode != null)
            {
                //remove query Search Result
                m_searchTreeNode.Nodes.Clear();
            }

            LoadJobQueries();
        }

        #endregion

        #region Context Menu Events

        /// <summary>
        /// View the results of a Job Query/folder
        /// </summary>
        /// <param name="sender">
        /// Object that triggered the event
        /// </param>
        /// <param name="e">
        /// Unused argument
        /// </param>
        private void menuItem_view_Click(object sender, System.EventArgs e)
        {
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                // Make sure the selected node is not null
                if (m_pseudoSelectedNode != null)
                {
                    // Show the selected query that is a Job Query
                    if (m_pseudoSelectedNode.Tag is IJTXJobQuery)
                    {
                        QueryBuilder.JobQueryForm ipForm = new JobQueryForm(m_ipApplication.CurrentDatabase, m_pseudoSelectedNode.Tag as IJTXJobQuery);
                        ipForm.JobQuery = m_pseudoSelectedNode.Tag as IJTXJobQuery;
                        ipForm.ShowDialog(this);
                    }
                        // Show the selected container if the tag is a Container
                    else if (m_pseudoSelectedNode.Tag is ESRI.ArcGIS.JTX.IJTXJobQueryContainer)
                    {
                        promptQueryContainer ipContainerForm = new promptQueryContainer();
                        ipContainerForm.QueryContainer = m_pseudoSelectedNode.Tag as IJTXJobQueryContainer;
                        ipContainerForm.ViewContainer();
                    }
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(this, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Create a new Query Container
        /// </summary>
        /// <param name="sender">
        /// Object that triggered this method
        /// </param>
        /// <param name="e">
        /// Unused argument
        /// </param>
        private void menuItem_newContainer_Click(object sender, System.EventArgs e)
        {
            try
            {
                if (ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_MANAGE_QUERY))
                {
                    Cursor.Current = Cursors.WaitCursor;
                    // The new folder is created under the right-clicked folder.
                    if (m_pseudoSelectedNode.Tag != null && m_pseudoSelectedNode.Tag is IJTXJobQueryContainer)
                    {
                        promptQueryContainer ipQueryContainer = new promptQueryContainer();
                        ipQueryContainer.InitializeQueryContainer(m_pseudoSelectedNode.Tag as IJTXJobQueryContainer);
                        ipQueryContainer.ShowDialog();
                        IJTXJobQueryContainer ipNewContainer = ipQueryContainer.QueryContainer;
                        // A null QueryContainer after the dialog means nothing was created.
                        if (ipNewContainer != null)
                        {
                            AddContainerQueryNodeToTree(m_pseudoSelectedNode, ipNewContainer);
                            // The new folder is recorded as the user's, so its own menu offers
                            // New, edit and delete.
                            m_userQueryContainerLookup.Add(ipNewContainer.ID);
                        }
                    }
                }
                else
                {
                    MessageBox.Show(this, Properties.Resources.InsufficientPrivilege, "Privilege Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(this, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Create a new Job Query that gets stored into the database and created under the
        /// selected query container, then runs it.
        /// </summary>
        /// <param name="sender">
        /// Object that triggered the method
        /// </param>
        /// <param name="e">
        /// Unused argument.
        /// </param>
        private void menuItem_newQuery_Click(object sender, System.EventArgs e)
        {
            try
            {
                if (ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_MANAGE_QUERY))
                {
                    Cursor.Current = Cursors.WaitCursor;
                    // Only load the job query form if the selected node is a Job Query Container
                    if (m_pseudoSelectedNode.Tag is IJTXJobQueryContainer)
                    {
                        QueryBuilder.JobQueryForm ipJobQueryForm = new JobQueryForm(m_ipApplication.CurrentDatabase, m_pseudoSelectedNode.Tag as IJTXJobQueryContainer);
                        if (ipJobQueryForm.ShowDialog(this) == DialogResult.OK)
                        {
                            // Add the new Job Query to the tree
                            IJTXJobQuery ipNewJobQuery = ipJobQueryForm.JobQuery;
                            UltraTreeNode ipNewChildNode = AddJobQueryNodeToTree(m_pseudoSelectedNode, ipNewJobQuery);
                            ipNewChildNode.Selected = true;
                            //if it is new, need ot updated our look up list.
                            m_userQueryLookup.Add(ipNewJobQuery.ID);
                            IJTXQueryResults ipResults = null;
                            try
                            {
                                ipResults = new JTXQueryResults(m_ipApplication, ipJobQueryForm.JobQuery);
                                m_ipLastQueryExecuted = ipJobQueryForm.JobQuery;
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show(this, ex.Message);
                                ipResults = null;
                            }
                            // Unlike a left click on a query, a failed run here raises no event
                            // and the previous results stay displayed.
                            if (ipResults != null && OnJobQueryChanged != null)
                            {
                                OnJobQueryChanged(this, new JobQueryChangedArgs(ipResults, ipNewJobQuery != null && !String.IsNullOrWhiteSpace(ipNewJobQuery.OrderBy)));
                            }
                        }
                    }
                }
                else
                {
                    MessageBox.Show(this, Properties.Resources.InsufficientPrivilege, "Privilege Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(this, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Delete the selected Job Query/folder or sub folder from the database
        /// </summary>
        /// <param name="sender">
        /// Object that triggered the event
        /// </param>
        /// <param name="e">
        /// Unused argument
        /// </param>
        private void menuItem_delete_Click(object sender, System.EventArgs e)
        {
            try
            {
                if (ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_MANAGE_QUERY))
                {
                    Cursor.Current = Cursors.WaitCursor;
                    // Get the parent container of the item that is about to be removed
                    IJTXJobQueryContainer ipParentContainer = m_pseudoSelectedNode.Parent.Tag as IJTXJobQueryContainer;

                    // Delete a container
                    if (m_pseudoSelectedNode.Tag is IJTXJobQueryContainer)
                    {
                        IJTXJobQueryContainer ipDeletingContainer = m_pseudoSelectedNode.Tag as IJTXJobQueryContainer;
                        string strMessage = String.Format(Properties.Resources.DeleteQueryFolder, ipDeletingContainer.Name);
                        string strCaption = Properties.Resources.ConfirmDeletion;

                        // Delete the container if the user said yes
                        if (MessageBox.Show(this, strMessage, strCaption, MessageBoxButtons.YesNoCancel) == DialogResult.Yes)
                        {
                            // The database delete runs before the node is removed. If it throws,
                            // the node stays in the tree and the error is shown below.
                            ipParentContainer.DeleteSubContainer(ipDeletingContainer);
                            m_pseudoSelectedNode.Remove();
                            m_pseudoSelectedNode = null;
                        }
                    }
                    // Delete a job query
                    else if (m_pseudoSelectedNode.Tag is IJTXJobQuery)
                    {
                        IJTXJobQuery ipDeletingQuery = m_pseudoSelectedNode.Tag as IJTXJobQuery;
                        string strMessage = String.Format(Properties.Resources.DeleteThing, ipDeletingQuery.Name);
                        string strCaption = Properties.Resources.ConfirmDeletion;

                        // Delete if the user said yes
                        if (MessageBox.Show(this, strMessage, strCaption, MessageBoxButtons.YesNoCancel) == DialogResult.Yes)
                        {
                            ipParentContainer.DeleteJobQuery(ipDeletingQuery);
                            m_pseudoSelectedNode.Remove();
                            m_pseudoSelectedNode = null;

                            if (OnJobQueryChanged != null)
                            {
                                // The deleted query may be the one on display, so the results pane
                                // is cleared.
                                OnJobQueryChanged(this, new JobQueryChangedArgs(null, false));
                            }
                        }
                    }
                    // Delete a temporary query
                    else if (m_pseudoSelectedNode.Tag is TempJobQuery)
                    {
                        m_pseudoSelectedNode.Remove();
                        m_pseudoSelectedNode = null;

                        if (OnJobQueryChanged != null)
                        {
                            OnJobQueryChanged(this, new JobQueryChangedArgs(null, false));
                        }
                    }
                }
                else
                {
                    MessageBox.Show(this, Properties.Resources.InsufficientPrivilege, "Privilege Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(this, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Edit a Job Query/folder name
        /// </summary>
        /// <param name="sender">
        /// Object that triggered the event
        /// </param>
        /// <param name="e">
        /// Unused argument
        /// </param>
        private void menuItem_edit_Click(object sender, System.EventArgs e)
        {
            try
            {
                if (ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_MANAGE_QUERY))
                {
                    Cursor.Current = Cursors.WaitCursor;
                    // Get the parent container of the item that is about to be edited
                    IJTXJobQueryContainer ipParentContainer = m_pseudoSelectedNode.Parent.Tag as IJTXJobQueryContainer;

                    // Edit a container
                    if (m_pseudoSelectedNode.Tag is IJTXJobQueryContainer)
                    {
                        IJTXJobQueryContainer ipEditingContainer = m_pseudoSelectedNode.Tag as IJTXJobQueryContainer;
                        promptQueryContainer ipContainerForm = new promptQueryContainer();
                        ipContainerForm.QueryContainer = ipEditingContainer;
                        ipContainerForm.ShowDialog();

                        if (ipContainerForm.QueryContainer != null)
                        {
                            // Set the new name
                            m_pseudoSelectedNode.Text = ipContainerForm.QueryContainer.Name; // background setting of name to use as display
                        }
                    }
                        // Edit the Job Query if it is a job query
                    else if (m_pseudoSelectedNode.Tag is IJTXJobQuery)
                    {
                        IJTXJobQuery ipEditingQuery = m_pseudoSelectedNode.Tag as IJTXJobQuery;
                        JobQueryForm ipQueryForm = new JobQueryForm(m_ipApplication.CurrentDatabase, ipParentContainer, ipEditingQuery);
                        if (ipQueryForm.ShowDialog(this) == DialogResult.OK)
                        {
                            // Set the new name
                            ipEditingQuery = ipQueryForm.JobQuery;
                            m_pseudoSelectedNode.Text = ipEditingQuery.Name;

                            m_pseudoSelectedNode.Selected = true;
                            IJTXQueryResults ipResults = null;
                            try
                            {
                                ipResults = new JTXQueryResults(m_ipApplication, ipQueryForm.JobQuery);
                                m_ipLastQueryExecuted = ipQueryForm.JobQuery;
                            }
                            catch (Exception ex)
                            {
                                MessageBox.Show(this, ex.Message);
                                ipResults = null;
                            }
                            if (OnJobQueryChanged != null)
                            {
                                // Display the new query that was just edited, have to re-run it since
                                // the display is still showing the old query
                                // the bool is true only when the edited query carries a non-blank OrderBy
                                OnJobQueryChanged(this, new JobQueryChangedArgs(ipResults, ipEditingQuery != null && !String.IsNullOrWhiteSpace(ipEditingQuery.OrderBy)));
                            }
                        }
                    }
                }
                else
                {
                    MessageBox.Show(this, Properties.Resources.InsufficientPrivilege, "Privilege Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning);
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(this, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Makes a temporary Job Query a permanent database query (Name, query, etc.)
        /// </summary>
        /// <param name="sender">
        /// Object that called the method
        /// </param>
        /// <param name="e">
        /// Unused argument
        /// </param>
        private void menuItem_store_Click(object sender, System.EventArgs e)
        {
            try
            {
                Cursor.Current = Cursors.WaitCursor;
                // Only temporary queries can be stored. For anything else nothing happens.
                IJTXTempJobQuery ipTempJobQuery = m_pseudoSelectedNode.Tag as IJTXTempJobQuery;
                if (ipTempJobQuery != null)
                {
                    string strSystemUser = ConfigurationCache.GetCurrentSystemUser(true);
                    // The query is stored under the current user's root query container.
                    ipTempJobQuery.MakePermanent(m_ipApplication.CurrentDatabase.ConfigurationManager.GetUserQueryContainer(strSystemUser));

                    //We will update our lookup here
                    LoadJobQueries();
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(this, ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            finally
            {
                Cursor.Current = Cursors.Default;
            }
        }

        /// <summary>
        /// Exports the right-clicked saved or temporary query's results to a user-chosen CSV file.
        /// </summary>
        private void menuItem_exportToCSV_Click(object sender, EventArgs e)
        {
            // Folders and the Search node carry no query, so there is nothing to export for them.
            if(!(m_pseudoSelectedNode.Tag is IJTXJobQuery) && !(m_pseudoSelectedNode.Tag is IJTXTempJobQuery))
                return;
            System.Windows.Forms.SaveFileDialog saveFileDialog = new System.Windows.Forms.SaveFileDialog();
            saveFileDialog.RestoreDirectory = true;
            saveFileDialog.Filter = Properties.Resources.CSVFileFilter;
            saveFileDialog.OverwritePrompt = true;
            if (saveFileDialog.ShowDialog() == DialogResult.OK)
            {
                string fileName = saveFileDialog.FileName;
                string xml;
                if (m_pseudoSelectedNode.Tag is IJTXJobQuery)
                {
                    IJTXJobQuery selectedQuery = (IJTXJobQuery)m_pseudoSelectedNode.Tag;
                    //If the query is the resulting query from the last query run then use the results of that query for export otherwise run the query again
                    if (m_ipLastQueryExecuted is IJTXJobQuery && selectedQuery.ID == ((IJTXJobQuery)m_ipLastQueryExecuted).ID)
                        xml = ((IJTXJobViewPanel)m_ipApplication.CurrentView.ViewPanel).CurrentResults.XML;
                    else
                        xml = selectedQuery.EvaluateXML();
                }
                else
                {
                    // Temporary queries are always evaluated again for export.
                    xml = ((IJTXTempJobQuery)m_pseudoSelectedNode.Tag).JobQuery.EvaluateXML();
                }

                // The completion message appears only on success. ExportToCSV reports its own
                // failures.
                if (ExportToCSV(xml, fileName))
                    MessageBox.Show(string.Format(Properties.Resources.ExportToCSVComplete, fileName), Properties.Resources.Complete);
            }
        }

        /// <summary>
        /// Transforms the query result XML using the CSV XSLT and writes the result
        /// to the given file
        /// </summary>
        public bool ExportToCSV(string xml, string strFilename)
        {
            try
            {
                // A null xml makes the StringReader constructor throw, which lands in the outer
                // catch. Parse errors surface only when Transform reads the document, so they land
                // in the inner catch.
                using (XmlReader reader = XmlReader.Create(new StringReader(xml)))
                {
                    try
                    {
                        //load the XSLT file style into an XslCompiledTransform object
                        XslCompiledTransform csv_transform = new XslCompiledTransform();
                        XmlDocument doc = new XmlDocument();
                        doc.LoadXml(Properties.Resources.CSV_XSL);
                        csv_transform.Load(doc);

                        //Create an argument list that will allow the XSLT to call custom .NET methods
                        XsltArgumentList argList = new XsltArgumentList();
                        // This namespace URI must match the one the embedded stylesheet uses for
                        // its extension calls. Otherwise those calls fail during Transform.
                        argList.AddExtensionObject("http://ESRI.ArcGIS.JTXUI", new XsltHelper());

                        //Execute the XSLT transformation
                        using (TextWriter csv_writer = new StreamWriter(strFilename, false))
                        {
                            csv_transform.Transform(reader, argList, csv_writer);
                            // This removes any temporary files the compiled transform left behind.
                            // It runs only after a successful Transform.
                            csv_transform.TemporaryFiles.Delete();
                        }
                    }
                    catch (Exception ex)
                    {
                        MessageBox.Show(Properties.Resources.ExportToCSVFailed, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                        m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "CSV Transform error: " + ex.Message);
                        return false;
                    }
                }
            }
            catch (System.Exception ex)
            {
                MessageBox.Show(this, Properties.Resources.ExportToCSVFailed, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                m_ipApplication.CurrentDatabase.LogMessage(5, 1000, "CSV XML read error: " + ex.Message);
                return false;
            }
            return true;
        }

        /// <summary>
        /// Sets or clears the right-clicked saved query as this database's default in the current
        /// user's registry.
        /// </summary>
        private void menuItem_makeDefault_Click(object sender, EventArgs e)
        {
            if (m_pseudoSelectedNode.Tag is IJTXJobQuery)
            {
                IJTXJobQuery thisQuery = m_pseudoSelectedNode.Tag as IJTXJobQuery;
                string database_alias = m_ipApplication.CurrentDatabase.Alias;
                RegistryKey jtx = Registry.CurrentUser.OpenSubKey(Constants.CURRENT_USER_JTX_KEY + "\\" + "DefaultQuery", true);
                // The key is created the first time a default is set.
                if( jtx == null )
                    jtx = Registry.CurrentUser.CreateSubKey(Constants.CURRENT_USER_JTX_KEY + "\\" + "DefaultQuery");

                // Choosing the current default again turns it off by removing the registry value.
                if (defaultQueryNode == m_pseudoSelectedNode)
                {
                    jtx.DeleteValue(database_alias);
                    defaultQueryNode = null;
                    return;
                }
                // The value is keyed by database alias, so each database keeps its own default.
                // The ID is written as an int, which SetupDefaultQuery casts straight back to int.
                jtx.SetValue(database_alias, thisQuery.ID);
                defaultQueryNode = m_pseudoSelectedNode;
            }
        }

        #endregion Context Menu Events

        #region IJobContentsPanel Members

        /// <summary>
        /// Helper method that adds a query to the Search node at the bottom of the tree.
        /// Before this method is executed, a query must be made using FYIQueryBuilder.TemporaryJobQuery().
        /// </summary>
        /// <param name="ipTempJobQuery">
        /// Is a temporary query that needs to be added to the model tree
        /// </param>
        public void AddSearchQuery(IJTXTempJobQuery ipTempJobQuery, string strName)
        {
            // Without a name, the generated name numbers from the current child count. With two
            // searches already listed, the new one gets number 3.
            string strFullName = !String.IsNullOrEmpty(strName) ? strName : string.Format(Properties.Resources.SearchResultCount, m_searchTreeNode.Nodes.Count + 1);
            AddQueryNodeToTree(m_searchTreeNode, ipTempJobQuery, strFullName);

            // RunLastJobQuery and export reuse target this search.
            m_ipLastQueryExecuted = ipTempJobQuery.JobQuery;
        }

        /// <summary>
        /// Used by the AOIVolume, this method will use the last query that was run and then re-run
        /// that using the new aoi volume
        /// </summary>
        public void RunLastJobQuery()
        {
            IJTXQueryResults ipResults = null;
            IJTXQuery ipLastQuery = null;
            try
            {
                // Saved job queries run through the JTXQueryResults query constructor. Any other
                // query is evaluated to XML directly.
                if (m_ipLastQueryExecuted is IJTXJobQuery)
                {
                    ipLastQuery = (IJTXJobQuery)m_ipLastQueryExecuted;
                    ipResults = new JTXQueryResults(m_ipApplication, (IJTXJobQuery)m_ipLastQueryExecuted);
                }
                else if(m_ipLastQueryExecuted != null)
                {
                    ipLastQuery = m_ipLastQueryExecuted;
                    ipResults = new JTXQueryResults(m_ipApplication);
                    ipResults.XML = m_ipLastQueryExecuted.EvaluateXML();
                }

                // If no query has been run yet, nothing happens.
                if (ipResults != null)
                {
                    OnJobQueryChanged(this, new JobQueryChangedArgs(ipResults, ipLastQuery != null && !string.IsNullOrWhiteSpace(ipLastQuery.OrderBy)));
                }
            }
            catch(Exception ex)
            {
                // Errors are only shown. The previous results stay on screen.
                MessageBox.Show(this, ex.Message);
            }
        }
        #endregion
        #region Component Designer generated code

        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                // components owns the context menu, so it is disposed here.
                if (components != null)
                {
                    components.Dispose();
                }
            }
            base.Dispose(disposing);
        }
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            Infragistics.Win.UltraWinTree.UltraTreeColumnSet m_tree_ColumnSet = new Infragistics.Win.UltraWinTree.UltraTreeColumnSet();
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(panelContents));
            this.m_tree = new Infragistics.Win.UltraWinTree.UltraTree();
            this.contextMenu_jobQuery = new System.Windows.Forms.ContextMenuStrip(this.components);
            this.menuItem_view = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_new = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_newContainer = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_newQuery = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_makeDefault = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_edit = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_delete = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_store = new System.Windows.Forms.ToolStripMenuItem();
            this.menuItem_exportToCSV = new System.Windows.Forms.ToolStripMenuItem();
            this.toolStripSeparator1 = new System.Windows.Forms.ToolStripSeparator();
            ((System.ComponentModel.ISupportInitialize)(this.m_tree)).BeginInit();
            this.contextMenu_jobQuery.SuspendLayout();
            this.SuspendLayout();
            // 
            // m_tree
            // 
            this.m_tree.ColumnSettings.RootColumnSet = m_tree_ColumnSet;
            resources.ApplyResources(this.m_tree, "m_tree");
            this.m_tree.HideSelection = false;
            this.m_tree.Name = "m_tree";
            this.m_tree.NodeConnectorStyle = Infragistics.Win.UltraWinTree.NodeConnectorStyle.None;
            this.m_tree.Scrollable = Infragistics.Win.UltraWinTree.Scrollbar.VerticalAsNeeded;
            this.m_tree.ShowLines = false;
            this.m_tree.MouseClick += new System.Windows.Forms.MouseEventHandler(this.Tree_MouseClick);
            this.m_tree.AfterCollapse += new Infragistics.Win.UltraWinTree.AfterNodeChangedEventHandler(this.Tree_OnAfterCollapse);
            this.m_tree.AfterExpand += new Infragistics.Win.UltraWinTree.AfterNodeChangedEventHandler(this.Tree_OnAfterExpand);
            // 
            // contextMenu_jobQuery
            // 
            this.contextMenu_jobQuery.Items.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuItem_view,
            this.menuItem_new,
            this.menuItem_edit,
            this.menuItem_delete,
            this.menuItem_store,
            this.menuItem_makeDefault,
            this.toolStripSeparator1,
            this.menuItem_exportToCSV});
            this.contextMenu_jobQuery.Name = "contextMenu_jobQuery";
            resources.ApplyResources(this.contextMenu_jobQuery, "contextMenu_jobQuery");
            // 
            // menuItem_view
            // 
            this.menuItem_view.Name = "menuItem_view";
            resources.ApplyResources(this.menuItem_view, "menuItem_view");
            this.menuItem_view.Click += new System.EventHandler(this.menuItem_view_Click);
            // 
            // menuItem_new
            // 
            this.menuItem_new.DropDownItems.AddRange(new System.Windows.Forms.ToolStripItem[] {
            this.menuItem_newContainer,
            this.menuItem_newQuery});
            this.menuItem_new.Name = "menuItem_new";
            resources.ApplyResources(this.menuItem_new, "menuItem_new");
            // 
            // menuItem_newContainer
            // 
            this.menuItem_newContainer.Name = "menuItem_newContainer";
            resources.ApplyResources(this.menuItem_newContainer, "menuItem_newContainer");
            this.menuItem_newContainer.Click += new System.EventHandler(this.menuItem_newContainer_Click);
            // 
            // menuItem_newQuery
            // 
            this.menuItem_newQuery.Name = "menuItem_newQuery";
            resources.ApplyResources(this.menuItem_newQuery, "menuItem_newQuery");
            this.menuItem_newQuery.Click += new System.EventHandler(this.menuItem_newQuery_Click);
            // 
            // menuItem_edit
            // 
            this.menuItem_edit.Name = "menuItem_edit";
            resources.ApplyResources(this.menuItem_edit, "menuItem_edit");
            this.menuItem_edit.Click += new System.EventHandler(this.menuItem_edit_Click);
            // 
            // menuItem_delete
            // 
            this.menuItem_delete.Name = "menuItem_delete";
            resources.ApplyResources(this.menuItem_delete, "menuItem_delete");
            this.menuItem_delete.Click += new System.EventHandler(this.menuItem_delete_Click);
            // 
            // menuItem_store
            // 
            this.menuItem_store.Name = "menuItem_store";
            resources.ApplyResources(this.menuItem_store, "menuItem_store");
            this.menuItem_store.Click += new System.EventHandler(this.menuItem_store_Click);
            // 
            // menuItem_exportToCSV
            // 
            this.menuItem_exportToCSV.Name = "menuItem_exportToCSV";
            resources.ApplyResources(this.menuItem_exportToCSV, "menuItem_exportToCSV");
            this.menuItem_exportToCSV.Click += new System.EventHandler(this.menuItem_exportToCSV_Click);
            // 
            // menuItem_makeDefault
            // 
            this.menuItem_makeDefault.Name = "menuItem_makeDefault";
            resources.ApplyResources(this.menuItem_makeDefault, "menuItem_makeDefault");
            this.menuItem_makeDefault.Click += new System.EventHandler(this.menuItem_makeDefault_Click);
            // 
            // toolStripSeparator1
            // 
            this.toolStripSeparator1.Name = "toolStripSeparator1";
            resources.ApplyResources(this.toolStripSeparator1, "toolStripSeparator1");
            // 
            // panelContents
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.m_tree);
            this.Name = "panelContents";
            ((System.ComponentModel.ISupportInitialize)(this.m_tree)).EndInit();
            this.contextMenu_jobQuery.ResumeLayout(false);
            this.ResumeLayout(false);

        }
        #endregion
    }
}
