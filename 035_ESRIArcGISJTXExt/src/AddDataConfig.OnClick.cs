/*
 * Adds a layer to the focus map for each feature class in the database's data workspaces. It warns
 * when no workspace is configured and asks the user to confirm first. Each workspace is opened by
 * its database ID, and each of its feature-class dataset names is opened as a table and wrapped in
 * a new feature layer named after the dataset.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXExt
{
    public partial class AddDataConfig
    {
        /// <summary>
        /// Once the user confirms, adds the feature classes of every data workspace of the database to the focus
        /// map as layers.
        /// </summary>
        public void OnClick()
        {
            IJTXDatabase2 jtxDatabase = (IJTXDatabase2)((IJTXExtension)m_pJTXExtensionConfig).Database;
            IJTXDataWorkspaceNameSet workspaces = jtxDatabase.GetDataWorkspaceNames(null);
            if (workspaces.Count == 0)
            {
                MessageBox.Show(Properties.Resources.NoDataWSConfigured, Properties.Resources.AddDataConfig, MessageBoxButtons.OK, MessageBoxIcon.Warning);
                return;
            }
            // Any answer but Yes, including closing the message box, leaves the map untouched.
            if (MessageBox.Show(Properties.Resources.AddDataConfigMessage, Properties.Resources.AddDataConfig, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
                return;

            IMxDocument pMxDocument = (IMxDocument)m_pApp.Document;
            try
            {
                for (int i = 0; i < workspaces.Count; i++)
                {
                    IWorkspace workspace = jtxDatabase.GetDataWorkspace(workspaces[i].DatabaseID, "");
                    IEnumDatasetName names = workspace.get_DatasetNames(esriDatasetType.esriDTFeatureClass);
                    for (IDatasetName name = names.Next(); name != null; name = names.Next())
                    {
                        // OpenTable is cast with as, so a dataset that is not a feature class
                        // gives null and is skipped rather than throwing.
                        IFeatureClass featureClass = ((IFeatureWorkspace)workspace).OpenTable(name.Name) as IFeatureClass;
                        if (featureClass == null)
                            continue;
                        IFeatureLayer layer = new FeatureLayerClass();
                        layer.Name = name.Name;
                        layer.FeatureClass = featureClass;
                        pMxDocument.FocusMap.AddLayer(layer);
                    }
                }
            }
            catch (System.Exception)
            {
                // Any failure ends both loops: layers added before it stay in the map and the
                // remaining ones are not added.
                MessageBox.Show(Properties.Resources.ErrorRegisteringLayers, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
            // Runs whether or not an error occurred, so the table of contents shows whatever was
            // added.
            pMxDocument.UpdateContents();
        }
    }
}
