/*
 * Represents one job query inside a query container as a leaf node of the configuration tree.
 * Invoke re-reads the query from its container by ID and edits that copy in JobQueryForm. After
 * OK, the edited query replaces the held one, both as the displayed object and as the object
 * handed out for copying. Delete removes the query from the container it was loaded from.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using System;
    using System.Collections.Generic;
    using ESRI.ArcGIS.JTXUI.Forms;
    using ESRI.ArcGIS.JTX;
    using ESRI.ArcGIS.JTXUI.QueryBuilder;
    using ESRI.ArcGIS.JTXUI.Commands;

#endregion

    internal interface IQueryObject : IJTXConfigObject
    {
        /// <summary>
        /// Gets the Job Query pointed to by this node
        /// </summary>
        IJTXJobQuery Query { get; }
        /// <summary>
        /// Returns the same held query as Query.
        /// </summary>
        IJTXJobQuery JobQuery { get; }
    }

    internal class QueryObject : BaseObject, IQueryObject
    {
        /// <summary>
        /// Single column heading, the name, used by Attributes.
        /// </summary>
        internal static string [] FIELD_NAMES = new string [] {Properties.Resources.NameColumn};
        /// <summary>
        /// Type tag stored in m_type for copying and exporting this node.
        /// </summary>
        internal static string EXPORT_TYPE = "JTXJobQuery";

        #region Private members...

        private IJTXJobQuery m_Query = null;
        private IJTXJobQueryContainer m_container = null;
        private ESRI.ArcGIS.JTXUI.IJTXConfigManagerDatabase m_db = null;
        #endregion

        #region Constructors...

        public QueryObject(
            ESRI.ArcGIS.JTXUI.IJTXConfigManagerDatabase configManDB,
            IJTXJobQueryContainer container,
            ESRI.ArcGIS.JTX.IJTXJobQuery Query)
        {
            m_Query = Query;
            m_container = container;
            m_db = configManDB;
            // The menu holds edit, delete, send-to and clone entries with one flag each; only the
            // last two flags are true.
            m_contextMenu = new JTXUI.Commands.BasicToolbar("Basic Toolbar",
                new IJTXToolbarItem[] { new ESRI.ArcGIS.JTXUI.Commands.EditCommand(),
                       new ESRI.ArcGIS.JTXUI.Commands.DeleteCommand(),
               new ESRI.ArcGIS.JTXUI.Commands.SendToMenu(),  
               new ESRI.ArcGIS.JTXUI.Commands.CloneJobQuery()}, 
               new bool[] { false, false,true,true },null);

            m_canDelete = true;
            m_canCopy = true;
            // Copying this node hands out the query object itself.
            m_copyObject = m_Query;
            m_type = EXPORT_TYPE;
            m_icon = ESRI.ArcGIS.JTXUI.Properties.Resources.TableQuery16;
            
        }
        #endregion

        public IJTXJobQueryContainer Container
        {
            get
            {
                return m_container;
            }
        }

        public IJTXJobQuery Query
        {
            get
            {
                return m_Query;
            }
        }

        public override string Text
        {
            get
            {
                return m_Query.Name;
            }
        }

        public override void Invoke()
        {
            IJTXConfiguration config = this.m_db.Database.ConfigurationManager;
            JobQueryForm dlg = null;
            // The container is cast to IJTXJobQueryContainer2 so the query can be looked up by ID.
            // This way the form edits the current database copy rather than the one read when the
            // tree was built.
            IJTXJobQueryContainer2 pContainer2 = m_container as IJTXJobQueryContainer2;
            IJTXJobQuery pRealQ= pContainer2.GetJobQueryByID(m_Query.ID);
            
            // If the form cannot be built, the error is shown and dlg stays null, so nothing
            // further happens.
            try
            {
                dlg = new JobQueryForm(
                    m_db.Database,
                    m_container,
                    pRealQ);
            }
            catch (Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(
                    ex.Message,
                    Properties.Resources.Error,
                    System.Windows.Forms.MessageBoxButtons.OK,
                    System.Windows.Forms.MessageBoxIcon.Error);
            }
            if (dlg != null)
            {
                if (dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
                {
                    // The freshly read query is adopted only on OK, with m_copyObject kept in
                    // step. The node is then refreshed so its name updates.
                    m_Query = pRealQ;
                    m_copyObject = m_Query;
                    m_configApp.RefreshObject(this);
                }
            }
        }

        public override void Delete()
        {
            // Deletes through the container that listed this query.
            m_container.DeleteJobQuery(m_Query);
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                // Builds a new single-item list on each call: the query name under the Name
                // column.
                return new List<IJTXConfigAttribute>(
                    new IJTXConfigAttribute[] { new JTXConfigAttribute(FIELD_NAMES[0], m_Query.Name) });
            }
        }


        #region IQueryObjectObject Members

        public IJTXJobQuery JobQuery
        {
            get
            {
                return m_Query;
            }
        }

        /// <summary>
        /// Releases the COM query. The container is shared with the parent folder and sibling
        /// queries, so only this node's reference to it is dropped.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (m_Query != null)
            {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_Query);
            }
            if (m_container != null)
            {
                m_container = null;
            }

        }
        #endregion
   }
}
