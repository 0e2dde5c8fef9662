/*
 * Builds the report tree by placing every report under nested ReportSubFolder nodes made from its
 * slash-separated Hierarchy path. LoadReports walks the report set once. For each report,
 * AddFolders creates any missing folders along the path and registers them by path, and the report
 * is then added to the folder for its full path. Refresh repeats the whole load.
 */
namespace ESRI.ArcGIS.JTXUI.ConfigObjects
{
    #region Namespaces...

    using System;
    using System.Collections.Generic;
    using ESRI.ArcGIS.JTXUI.ConfigObjects;
    using ESRI.ArcGIS.JTX;
    using System.Windows.Forms;

    #endregion

    internal class ReportsFolder : BaseFolder
    {
        private IJTXConfigManagerDatabase m_db = null;
        private const char splitChar = '/';

        #region Constructors...

        public ReportsFolder(IJTXConfigManagerDatabase database)
            : base(database)
        {
            m_childObjectType = ReportObject.EXPORT_TYPE;
            m_childFieldNames = ReportObject.FIELD_NAMES;
            // m_db must be set before LoadReports, which reads the report manager through it.
            m_db = database;
            m_text = Properties.Resources.ReportsFolder;
            LoadReports();
            m_icon = Properties.Resources.ReportFolder16;  
        }
        #endregion

        private void LoadReports()
        {
            // Clear any existing child items
            ClearChildren();

            IJTXConfiguration2 config = m_db.Database.ConfigurationManager as IJTXConfiguration2;
            IJTXReportManager reportmgr = config.ReportManager;
            if (reportmgr != null)
            {
                // Get all the defined reports
                IJTXReportSet reportSet = reportmgr.GetReports();
                IJTXReport report = null;
                reportSet.Reset();

                // Folder lookup keyed by path, with segments joined by '/' and case ignored in the
                // current culture. "Finance" and "finance" therefore share one folder, named after
                // whichever report came first.
                Dictionary<string, IJTXConfigObject> folders = new Dictionary<string, IJTXConfigObject>(StringComparer.CurrentCultureIgnoreCase);
                while ((report = reportSet.Next()) != null)
                {
                    string hierarchy = report.Hierarchy;
                    // Reports with no hierarchy or no name are not shown, and a log message is
                    // written for each one.
                    if (!System.String.IsNullOrEmpty(hierarchy) && !System.String.IsNullOrEmpty(report.Name))
                    {
                        // A single leading '/' is dropped, so "/Finance/Monthly" and
                        // "Finance/Monthly" land in the same folder.
                        if (hierarchy[0] == splitChar)
                        {
                            hierarchy = hierarchy.Substring(1);
                        }
                        AddFolders(folders, hierarchy);
                        // The report is attached only when its path, after the leading slash is
                        // removed, equals a key built by AddFolders.
                        if (folders.ContainsKey(hierarchy))
                        {
                            ReportSubFolder reportSubFolder = (ReportSubFolder)folders[hierarchy];
                            // Passes this folder as the root node that the report refreshes after
                            // an edit.
                            ReportObject reportObject = new ReportObject(m_db, report, this);
                            reportSubFolder.AddChild(reportObject);
                        }
                    }
                    else
                    {
                        m_db.Database.LogMessage(esriJTXLogMessageType.esriJTXLogOn, ESRI.ArcGIS.JTX.CommonUtilities.LogCategory.ConfigurationManagerForm, "Could not load report");
                    }
                }
            }
        }

        private void AddFolders(Dictionary<string, IJTXConfigObject> folders, string folder)
        {
            // Empty segments are removed, so repeated slashes do not create unnamed folders.
            string[] subfolders = folder.Split(new char[] { splitChar }, StringSplitOptions.RemoveEmptyEntries);
            
            string subfolder = "";
            string parentFolderName = "";
            // For "Finance/Monthly", the keys built are "Finance" then "Finance/Monthly". The
            // first has no registered parent, since the empty string is never a key, so it goes
            // directly under this folder; the second is added to "Finance". Existing keys are
            // reused, and only the running path advances.
            for (int i=0;i<subfolders.Length;i++)
            {
                subfolder += subfolders[i];
                if (folders.ContainsKey(subfolder) == false)
                {
                    ReportSubFolder reportSubFolder = new ReportSubFolder(m_db, subfolders[i]);
                    if (folders.ContainsKey(parentFolderName))
                    {
                        ReportSubFolder parentFolder = (ReportSubFolder)folders[parentFolderName];
                        parentFolder.AddChild(reportSubFolder);
                    }
                    else
                    {
                        //add top level folder
                        m_children.Add(reportSubFolder);
                    }
                    folders.Add(subfolder, reportSubFolder);
                }
                parentFolderName = subfolder;
                subfolder += splitChar;
            }
        }

        public override void Refresh()
        {
            LoadReports();
        }
   }
}
