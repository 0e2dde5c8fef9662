/*
 * Represents one report as a leaf node under the report hierarchy folders. Editing fetches the
 * current report by ID from the report manager and opens it in ReportQueryForm. On OK the root
 * reports node is refreshed, so the hierarchy folders are rebuilt from the database. Deleting
 * removes the report, then each object permission recorded for its GUID.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using System;
    using System.Collections.Generic;
    using ESRI.ArcGIS.JTX;
    using ESRI.ArcGIS.JTXUI.Commands;
    using ESRI.ArcGIS.JTXUI.QueryBuilder;

    #endregion

    internal class ReportObject : BaseObject
    {
        /// <summary>
        /// Name and Description column headings; ReportSubFolder and ReportsFolder reuse them for
        /// their child columns.
        /// </summary>
        internal static string [] FIELD_NAMES = new string [] {Properties.Resources.NameColumn, Properties.Resources.DescriptionColumn} ;
        /// <summary>
        /// Type tag used as m_type here and as the child object type of ReportsFolder.
        /// </summary>
        internal static string EXPORT_TYPE = "JTXReport";

        #region Private members...

        /// <summary>
        /// Node refreshed after a successful edit; ReportsFolder passes itself here.
        /// </summary>
        private IJTXConfigObject m_rootNode;
        private IJTXReport m_Report = null;
        private IJTXConfigManagerDatabase m_db = null;
        #endregion

        #region Constructors...

        public ReportObject(IJTXConfigManagerDatabase configManDB, IJTXReport Report, IJTXConfigObject rootNode)
        {
            m_Report = Report;
            m_db = configManDB;
            m_rootNode = rootNode;
            m_contextMenu = new StandardToolbar();
            m_canDelete = true;
            m_canCopy = true;
            m_copyObject = m_Report;
            m_type = EXPORT_TYPE;
            m_icon = ESRI.ArcGIS.JTXUI.Properties.Resources.Report16;
            
        }
        #endregion

        public IJTXReport Report
        {
            get { return m_Report; }
        }

        public override string Text
        {
            get
            {
                return m_Report.Name;
            }
        }
        
        public override void Invoke()
        {
	        if (m_Report != null)
	        {
                IJTXConfiguration2 config = this.m_db.Database.ConfigurationManager as IJTXConfiguration2;
                IJTXReportManager2 reportmgr = config.ReportManager as IJTXReportManager2;
                // Reads the report again by ID so the form edits the current stored version.
                IJTXReport report = reportmgr.GetReportByID(m_Report.ID);
                ReportQueryForm dlg = null;
		        // A failure while building the form is reported and leaves dlg null, so no dialog
		        // opens.
		        try
		        {
                    dlg= new ReportQueryForm(
                         m_db.Database,
                         config.ReportManager,
                         report);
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
			        if(dlg.ShowDialog() == System.Windows.Forms.DialogResult.OK)
			        {
                        // Adopts the reloaded report and keeps the copy object in step before
                        // refreshing the root.
                        m_Report = report;
				        m_copyObject = m_Report;
				        m_configApp.RefreshObject(m_rootNode);
			        }
		        }
	        }
        }
        
        public override void Delete()
        {
            IJTXConfiguration3 config = this.m_db.Database.ConfigurationManager as IJTXConfiguration3;
            IJTXReportManager reportmgr = config.ReportManager;
            // The report is removed first. Its permissions are then looked up by the GUID read
            // from the held report object.
            reportmgr.DeleteReport(this.m_Report.ID);

            string guid = ((IJTXIdentifier)m_Report).GUID;
            IJTXObjectPermissionSet permissions = config.GetObjectPermissionsByObject(guid);
            // Deletes each permission attached to the report's GUID in turn; if there are none,
            // the loop does nothing.
            for (int i = 0; i < permissions.Count; i++) 
            {
                IJTXObjectPermission permission = permissions[i];
                config.DeleteObjectPermission(permission);
            }
        }

        public override List<IJTXConfigAttribute> Attributes
        {
            get
            {
                // Name and description, in FIELD_NAMES order.
                return new List<IJTXConfigAttribute>(
                    new IJTXConfigAttribute[] { 
                    new JTXConfigAttribute(FIELD_NAMES[0], m_Report.Name),
                    new JTXConfigAttribute(FIELD_NAMES[1], m_Report.Description) });
            }
        }


        protected override void Dispose(bool disposing)
        {
            if (m_Report != null)
            {
                System.Runtime.InteropServices.Marshal.ReleaseComObject(m_Report);
            }
            // Drops the root node reference without releasing it.
            m_rootNode = null;
        }
   }
}
