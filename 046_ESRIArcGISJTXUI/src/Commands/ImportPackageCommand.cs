/*
 * Toolbar command that imports a workflow package file into the current database and then
 * refreshes the database root of the first selected object. The user picks the file in an open
 * dialog filtered to package files, and cancelling does nothing.
 * WorkflowManagerPackage.ImportToDatabase performs the import. Any exception from the dialog, the
 * import or the refresh is caught without inspection and replaced by one generic error message, so
 * the cause is not shown.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.ConfigObjects;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    class ImportPackageCommand : IJTXToolbarButton
    {
        #region Members

        private IJTXConfigManagerApplication m_configApp;

        #endregion

        #region IJTXToolbarButton Members

        public void OnClick()
        {
            try
            {
                OpenFileDialog openFileDialog = new OpenFileDialog();
                openFileDialog.RestoreDirectory = true;
                openFileDialog.Filter = Resources.WorkflowPackageFilter;
                if (openFileDialog.ShowDialog() == DialogResult.OK)
                {
                    // Load the information from the package file into the database
                    WorkflowManagerPackage package = new WorkflowManagerPackage();
                    package.ImportToDatabase(openFileDialog.FileName, this.m_configApp.GetCurrentDatabase());

                    // Update the selected object
                    System.Collections.Generic.List<IJTXConfigObject> selObjects = this.m_configApp.SelectedObjects;
                    // With nothing selected, the import still runs but no node is refreshed.
                    if (selObjects.Count > 0)
                    {
                        // The refresh is issued on the root object of the database that owns the
                        // first selection, not on the selected node itself.
                        IJTXConfigManagerDatabase configDatabase = this.m_configApp.GetDatabaseForCurrentObject(selObjects[0]);
                        IJTXConfigObject rootObject = this.m_configApp.GetObjectForDatabase(configDatabase);
                        m_configApp.RefreshObject(rootObject);
                    }
                }
            }
            catch
            {
                MessageBox.Show(Resources.ImportPkgError, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }

        public void Attach(object initData)
        {
            this.m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get { return "ImportPackageCommand"; }
        }

        public string Caption
        {
            get { return Resources.ImportPkgCaption; }
        }

        public string ToolTip
        {
            get { return Resources.ImportPkgTooltip; }
        }

        public bool Enabled
        {
            get
            {
                // A null current database disables the button, which stays visible either way.
                if (null == this.m_configApp.GetCurrentDatabase())
                    return false;
                else
                    return true;
            }
        }

        public bool Visible
        {
            get { return true; }
        }

        public System.Drawing.Image Icon
        {
            get
            {
                return null;
            }
        }
        #endregion
    }
}
