/*
 * Wraps one job type as a tree node that can be edited, deleted, shared, cloned and serialized
 * into a package. Editing fetches the job type again by name, caches that fresh object and its
 * category, opens frmJobType, and then always refreshes the parent folder. Attributes reads five
 * columns through casts to IJTXJobType2 and IJTXJobType4. Serialize passes the cached copy payload
 * to Globals.SerializeObject, and Dispose releases the wrapped COM reference.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

using ESRI.ArcGIS.JTXUI.Commands;
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    internal class JobTypeObject : BaseObject, IJobTypeObject, IJTXConfigObjectPackage
    {
        /// <summary>
        /// Column order matches the list built in Attributes: name, category, description, workflow
        /// name, state.
        /// </summary>
        internal static string[] FIELD_NAMES = new string[] {
            Properties.Resources.NameColumn,
            Properties.Resources.CategoryColumn,
            Properties.Resources.DescriptionColumn,
            Properties.Resources.WorkflowNameColumn,
            Properties.Resources.StateColumn
            };
        internal static string EXPORT_TYPE = "JTXJobType";

        private IJTXJobType m_JobType;
        private IJTXConfigManagerDatabase m_db;

        private string m_lastCategory = "";

        public JobTypeObject(IJTXConfigManagerDatabase configManDB, IJTXJobType JobType)
        {
            m_JobType = JobType;
            m_db = configManDB;
            // The bool array has one entry per menu item, in the same order: false for edit and
            // delete, true for send-to, share and clone.
            m_contextMenu = new BasicToolbar("Basic Toolbar", new IJTXToolbarItem[] { 
                     new EditCommand(),
                        new DeleteCommand(),
                        new SendToMenu(),
                        new ShareCommand(),
                    new CloneJobType()
                }, new bool[] { false, false, true, true, true });
            m_canDelete = true;

            m_copyObject = m_JobType;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
            m_icon = Properties.Resources.JobTypes16;
        }

        #region IJTXConfigObject Members

        public override string Text
        {
            get { return m_JobType.Name; }
        }

        /// <summary>
        /// Here the fresh object replaces the cache before the form opens, and no DialogResult
        /// check follows, so the parent is refreshed whether or not the edit was confirmed.
        /// </summary>
        public override void Invoke()
        {
            IJTXConfiguration configurationEdit = m_db.Database.ConfigurationManager;
            IJTXJobType jobType = configurationEdit.GetJobType(m_JobType.Name);
            if (jobType == null)
            {
                MessageBox.Show(String.Format(Properties.Resources.ItemNotFound, this.Text), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            frmJobType childForm = new frmJobType(m_db.Database);

            m_JobType = jobType;
            m_copyObject = m_JobType;
            // Category is only on IJTXJobType2, so the job type is cast to read it.
            m_lastCategory = ((IJTXJobType2)jobType).Category;
            childForm.JobType = jobType;
            childForm.EditJobType(true, null);

            // Refreshes m_parent rather than this node, so the whole sibling list reloads after
            // the edit.
            m_configApp.RefreshObject(m_parent);
        }

        public override void Delete()
        {
            IJTXConfigurationEdit configurationEdit = m_db.Database.ConfigurationManager as IJTXConfigurationEdit;
            // Deletes by the job type's ID, while Invoke looks it up by name.
            configurationEdit.DeleteJobType(m_JobType.ID);
        }

        public override System.Collections.Generic.List<IJTXConfigAttribute> Attributes
        {
            get
            {
                // Workflow is read through IJTXJobType4 and can be null; the workflow column then
                // shows an empty string.
                IJTXWorkflow workflow = ((IJTXJobType4)m_JobType).Workflow;

                List<IJTXConfigAttribute> atts = new List<IJTXConfigAttribute>(new IJTXConfigAttribute[]{
                    new JTXConfigAttribute(FIELD_NAMES[0], this.Text),
                    new JTXConfigAttribute(FIELD_NAMES[1], ((IJTXJobType2)m_JobType).Category),                                                 
                    new JTXConfigAttribute(FIELD_NAMES[2], m_JobType.Description),
                    new JTXConfigAttribute(FIELD_NAMES[3], workflow != null ? workflow.Name : ""),
                    new JTXConfigAttribute(FIELD_NAMES[4], JTXUtilities.JobTypeStateToString(((IJTXJobType2)m_JobType).State)) 
                });
                return atts;
            }
        }

        #endregion

        #region IJobTypeObject Members

        public IJTXJobType JobType
        {
            get { return m_JobType; }
        }

        #endregion

        #region IJTXConfigObjectPackage Members

        public string Serialize(bool bPackageMode)
        {
            // bPackageMode is passed straight through; the payload is m_copyObject, which Invoke
            // keeps in step with m_JobType.
            return Globals.SerializeObject(m_type, m_copyObject, bPackageMode);
        }

        #endregion

        protected override void Dispose(bool disposing)
        {
            if (m_JobType != null)
                Marshal.ReleaseComObject(m_JobType);
        }
    }
}
