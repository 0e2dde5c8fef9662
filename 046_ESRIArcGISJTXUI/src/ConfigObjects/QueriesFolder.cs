/*
 * Builds one node of the query tree in the configuration manager. The top-level node wraps the
 * public query container; each sub-container becomes a nested QueriesFolder, and each query in a
 * container becomes a QueryObject. Children are loaded during construction, and each child
 * folder's constructor loads its own children, so the whole container hierarchy is built
 * recursively in one pass. Refresh finds the same container again by walking names down from the
 * database root and then reloads; if the container cannot be found, the parent node is refreshed
 * instead. Delete, Invoke and Text behave differently for the top-level node, which has no parent
 * container.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using System;
    using System.Collections.Generic;
    using ESRI.ArcGIS.JTX;
    using System.Windows.Forms;
    using ESRI.ArcGIS.JTXUI.Forms;
    using ESRI.ArcGIS.JTXUI.QueryBuilder;

    #endregion

    /// <remarks>
    /// QueriesFolder is the ONLY object to manage a Query Container object and multiple Queries.
    /// </remarks>
    internal class QueriesFolder : BaseObject
    {
        #region Private members...

        /// <summary>
        /// Database handle used for every reload; it is passed unchanged to each child folder and
        /// query node.
        /// </summary>
        private IJTXConfigManagerDatabase m_db = null;
        /// <summary>
        /// Container shown by this node. For the top-level node it stays null until
        /// LoadPublicQuerys fills it with the public root.
        /// </summary>
        private IJTXJobQueryContainer m_container;
        /// <summary>
        /// True only for the node made by the single-argument constructor. It selects the resource
        /// text, turns Invoke into a no-op and makes ReloadContainer return the root directly.
        /// </summary>
        private bool m_topLevel;
        #endregion

        #region Constructors...

        /// <summary>
        /// Top-level constructor. m_db must be set before LoadPublicQuerys, which fetches the
        /// public container because m_container is still null here; this node cannot be deleted.
        /// </summary>
        public QueriesFolder(IJTXConfigManagerDatabase database)
        {
            m_db = database;
            m_canDelete = false;
            this.LoadPublicQuerys();
            m_text = Properties.Resources.PublicQueriesFolder;
            m_icon = Properties.Resources.QueriesFolder16;
            m_topLevel = true;
            m_contextMenu = new JTXUI.Commands.StandardToolbar();
            
        }

        public IJTXJobQueryContainer Container
        {
            get
            {
                return m_container;
            }
        }

        /// <summary>
        /// Sub-folder constructor called from RetrieveContainer. m_container is set before loading,
        /// so LoadPublicQuerys lists this container instead of fetching the public root.
        /// </summary>
        public QueriesFolder(IJTXConfigManagerDatabase database, IJTXJobQueryContainer container)
        {
            m_db = database;
            m_container = container;
            m_canDelete = true;
            this.LoadPublicQuerys();
            m_icon = Properties.Resources.QueriesFolder16;
            
        }
        #endregion
       
        /// <summary>
        /// Rebuilds the children from m_container, fetching the public root only when no container
        /// is held yet. If there is no public container, the node is left empty.
        /// </summary>
        private void LoadPublicQuerys()
        {
            // Clear any existing child items
            ClearChildren();
            // Get the root node
            IJTXConfiguration config = m_db.Database.ConfigurationManager;
            if (m_container == null)
                m_container = m_db.Database.ConfigurationManager.GetPublicQueryContainer();
            if (m_container != null)
            {
                RetrieveContainer(null, m_container);
            }
        }

        private void PopulateQueryTree()
        {
            try
            {
                m_container =
                m_db.Database.ConfigurationManager.GetPublicQueryContainer();
                if (m_container != null)
                {
                    this.RetrieveContainer(null, m_container);

                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message);
            }
         }
        
        /// <summary>
        /// Sub-containers are added before queries, so folders come ahead of queries in child
        /// order. Each new QueriesFolder loads its own children in its constructor, which is where
        /// the recursion happens.
        /// </summary>
        private void RetrieveContainer(
            System.Windows.Forms.TreeNode pParentNode,
            IJTXJobQueryContainer pContainer)
        {
            //recursion
            IJTXJobQueryContainerSet containerSet =
                pContainer.SubContainers;
            for (int i = 0; i < containerSet.Count;
                i++)
            {
                IJTXJobQueryContainer container =
                    containerSet[i];
                m_children.Add(new QueriesFolder(m_db, container));
            }
            IJTXJobQuerySet pQuerSet = pContainer.Queries;
            for (int i = 0; i < pQuerSet.Count; i++)
            {
                IJTXJobQuery pQuery = pQuerSet[i];
                m_children.Add(new QueryObject(m_db, pContainer, pQuery));
                
             }
        }

        /// <summary>
        /// Reload a query container from the database
        /// </summary>
        /// <remarks>Reload the container from the database</remarks>
        IJTXJobQueryContainer ReloadContainer(IJTXJobQueryContainer pInContainer)
        {
            IJTXJobQueryContainer pRootContainer =
                m_db.Database.ConfigurationManager.
                GetPublicQueryContainer();
            if (m_topLevel) // Refreshing the Query container at the top level.
                return pRootContainer;
            //---------------------------------
            //Go get the name of all 
            //pInContainer's parents first
            Stack<string> queryContainerNameStack =
                new Stack<string>();
            // Collects names from pInContainer up to, but not including, the root, which has no
            // parent. For a container B inside A inside the root, B is pushed first, then A,
            // leaving A on top.
            while (true)
            {
                IJTXJobQueryContainer parentContainer =
                    pInContainer.Parent;
                if (parentContainer == null)
                    break;
                else
                    queryContainerNameStack.Push(pInContainer.Name);
                pInContainer = pInContainer.Parent;
            }
            //-----------------------------------
            //Start reading name from the Stack
            //and find the query container out.
            IJTXJobQueryContainer pFoundContainer =
                pRootContainer;
            // Descends from the freshly fetched root one name at a time: with the stack above, A
            // is looked up among the root's sub-containers, then B inside A. A missing name sets
            // pFoundContainer to null, which ends the loop.
            while (queryContainerNameStack.Count > 0 &&
                pFoundContainer != null)
            {
                string containerName =
                    queryContainerNameStack.Pop();
                pFoundContainer =
                    GetSubContainerByName(
                    pFoundContainer.SubContainers,
                    containerName);
            }
            //----------------------------------------------
            //if pFoundContainer is NULL, 
            //means error happened in process
            return pFoundContainer;
        }
        /// <summary>
        /// Linear search with an ordinal, case-ignoring comparison, so "Reports" matches "reports".
        /// If names are duplicated, the first in the set wins; null is returned when nothing
        /// matches.
        /// </summary>
        IJTXJobQueryContainer GetSubContainerByName(
            IJTXJobQueryContainerSet pContainers,
            string strName)
        {
            for (int i = 0; i < pContainers.Count; i++)
            {
                IJTXJobQueryContainer container = pContainers[i];
                if (container.Name.Equals(strName, StringComparison.OrdinalIgnoreCase))
                    return container;
            }
            return null;
        }

        #region IConfigObjectBase members

        public override IJTXToolbarGroup ContextMenu
        {
            
            get
            {  
                // The menu holds add, add-container, edit, delete and refresh commands. The flag
                // array below has one entry per item, and only the refresh entry is true.
                IJTXToolbarItem[] toolbarItems =
                new IJTXToolbarItem[]
                {
                     new ESRI.ArcGIS.JTXUI.Commands.AddCommand(),
                    new ESRI.ArcGIS.JTXUI.Commands.AddQueryContainerCommand(),
                    new ESRI.ArcGIS.JTXUI.Commands.EditCommand(),
                    new ESRI.ArcGIS.JTXUI.Commands.DeleteCommand(),
                    new ESRI.ArcGIS.JTXUI.Commands.RefreshCommand()
                };
                return new JTXUI.Commands.BasicToolbar("", toolbarItems, new bool[] { false, false, false, false,true },null);
            }
        }

        public override void Delete()
        {
            // Removes this container from its parent container. The top-level node is created with
            // m_canDelete false.
            m_container.Parent.DeleteSubContainer(m_container);
        }

        /// <summary>
        /// Swaps in the container re-read from the database and rebuilds the children from it. When
        /// ReloadContainer returns null, the container is treated as gone and the parent node is
        /// refreshed instead, leaving this node untouched.
        /// </summary>
        public override void Refresh()
        {
            IJTXJobQueryContainer pNewContainer=ReloadContainer(m_container);
            if(pNewContainer == null) // container not longer exist
            {
                m_configApp.RefreshObject(m_parent);
                return;
            }
            m_container = pNewContainer;
            this.LoadPublicQuerys();
        }

        public override string Text
        {
            get
            {
                // The top-level node shows the resource text set in its constructor. Other nodes
                // show the live container name, so a rename appears after a refresh.
                if (m_topLevel)
                    return base.Text;
                return m_container.Name;
            }
        }

        public override void Invoke()
        {
            // Only sub-folders open the container dialog, and this node is refreshed only when the
            // user confirms with OK.
            if (m_topLevel)
                return;
            promptQueryContainer dlg = new promptQueryContainer();
            dlg.QueryContainer = m_container;
            dlg.ShowDialog();
            if (dlg.DialogResult == System.Windows.Forms.DialogResult.OK)
                this.m_configApp.RefreshObject(this);
        }

        protected override void Dispose(bool disposing)
        {
            base.Dispose(disposing);
            
            if (m_container != null)
            {
                // Releases the COM container held by this node.
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_container);
            }

        }
        #endregion
    }
}
