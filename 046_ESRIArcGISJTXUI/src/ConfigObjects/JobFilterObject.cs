/*
 * Shows each job filter of a configuration database as a tree node that can be copied and deleted,
 * and collects these nodes in a folder that walks the filter manager's set. Deleting and editing
 * go through the configuration's job filter manager and use the filter's UID, not its name.
 * Double-clicking fetches the filter again by UID and opens the filter form with the configuration
 * and the manager; an OK result replaces the wrapped filter and refreshes the node. Disposing
 * releases the wrapped COM filter.
 */
using System.Collections.Generic;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.JTX.Forms;

using JTXResource = ESRI.ArcGIS.JTXUI.Properties.Resources;
using ESRI.ArcGIS.JTX.Utilities;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    class JobFilterObject : BaseObject
    {
        /// <summary>
        /// Attribute column headers, in the same order as the Attributes list; JobFiltersFolder
        /// uses them as its child field names.
        /// </summary>
        internal static string[] FIELD_NAMES = 
			{
				JTXResource.NameColumn,
				JTXResource.DescriptionColumn
			};
        internal static string EXPORT_TYPE = "JTXJobFilter";

        private IJTXJobFilter m_jobFilter = null;
        private IJTXConfigManagerDatabase m_db = null;

        public JobFilterObject(IJTXConfigManagerDatabase configManDB, IJTXJobFilter jobFilter)
        {
			m_jobFilter = jobFilter;
			m_db = configManDB;
			m_contextMenu = new StandardToolbar	();
            m_canDelete = true;
            // The wrapped filter is the object handed over for copying, and it is set again after
            // a successful edit.
            m_copyObject = m_jobFilter;
            m_type = EXPORT_TYPE;
            m_canCopy = true;
			m_icon = JTXResource.Filter16;
        }

        public override string Text
        {
            get { return m_jobFilter.Name; }
        }

        public override void Delete()
        {
            IJTXConfiguration2 config = (IJTXConfiguration2)m_db.Database.ConfigurationManager;
            IJTXJobFilterManager jobFilterManager = config.JobFilterManager;
            // Deletion uses the filter's UID, not its displayed name.
            jobFilterManager.DeleteJobFilter(m_jobFilter.UID);
        }

        public override void Invoke()
        {
            IJTXConfiguration2 config = (IJTXConfiguration2)m_db.Database.ConfigurationManager;
            // The manager is cast to IJTXJobFilterManager2 to look the filter up by ID, then
            // passed to the form as the base interface.
            IJTXJobFilterManager2 jobFilterManager = config.JobFilterManager as IJTXJobFilterManager2;
            IJTXJobFilter jobFilter = jobFilterManager.GetJobFilterByID(m_jobFilter.UID);

            frmJobFilter form = new frmJobFilter(config, (IJTXJobFilterManager)jobFilterManager, jobFilter);
            if (form.ShowDialog() == DialogResult.OK)
            {
                // Only an OK result keeps the re-fetched filter and refreshes the node.
                m_jobFilter = jobFilter;
                m_copyObject = m_jobFilter;

                m_configApp.RefreshObject(this);
            }
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                return new List<IJTXConfigAttribute>(
                    new IJTXConfigAttribute[]
			            {
				            new JTXConfigAttribute(FIELD_NAMES[0], m_jobFilter.Name),             
				            new JTXConfigAttribute(FIELD_NAMES[1], m_jobFilter.Description)
			            });
            }
        }

        protected override void Dispose(bool disposing)
        {
            // Releases the COM reference to the wrapped filter; the disposing flag is not checked.
            if (m_jobFilter != null)
                Marshal.ReleaseComObject(m_jobFilter);
        }
    }

    class JobFiltersFolder : BaseFolder
    {
        public JobFiltersFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = JobFilterObject.EXPORT_TYPE;
            m_childFieldNames = JobFilterObject.FIELD_NAMES;
            m_text = JTXResource.JobFiltersFolder;
            LoadJobFilters();

            m_icon = JTXResource.FilterFolder16;
        }

        public override void Refresh()
        {
            LoadJobFilters();
        }

        private void LoadJobFilters()
        {
            ClearChildren();

            IJTXConfiguration2 config = g.Database.ConfigurationManager as IJTXConfiguration2;
            IJTXJobFilterManager jobFilterManager = config.JobFilterManager;

            // A null filter manager leaves the folder empty, with no error.
            if (jobFilterManager != null)
            {
                IJTXJobFilterSet jobFilterSet = jobFilterManager.JobFilters;
                IJTXJobFilter jobFilter = null;
                // The set is read by calling Next until it returns null, and each filter gets one
                // JobFilterObject, given g.
                while ((jobFilter = jobFilterSet.Next()) != null)
                    m_children.Add(new JobFilterObject(g, jobFilter));
            }
        }
    }
}
