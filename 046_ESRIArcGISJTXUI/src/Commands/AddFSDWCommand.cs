/*
 * Toolbar button that adds a feature service data workspace to the current database. It needs
 * exactly one selected object and looks up the connection by the current database's alias. The
 * feature service workspace form then adds the workspace. On success, the database's data
 * workspace names are invalidated and the selected object is refreshed.
 */
using System.Collections.Generic;

using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.CatalogUI;
using Drawing = System.Drawing;

using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal class AddFSDWCommand : IJTXToolbarButton
    {
        IJTXConfigManagerApplication m_configApp;

        public string Name
        {
            get { return "AddFSDWCommand"; }
        }

        public string Caption
        {
            get { return Resources.AddFeatureServiceDWCaption; }
        }

        public string ToolTip
        {
            get { return Resources.AddFeatureServiceDWTooltip; }
        }

        public bool Enabled
        {
            get { return true; }
        }

        public bool Visible
        {
            get { return true; }
        }

        public Drawing.Image Icon
        {
            get { return Resources.GenericAddGreen16; }
        }

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        /// <summary>
        /// Enabled is always true, so a click with zero or several selected objects simply returns
        /// here without opening the form.
        /// </summary>
        public void OnClick()
        {
            List<IJTXConfigObject> selectedObjects = m_configApp.SelectedObjects;
            if (selectedObjects.Count != 1)
                return;

            JTXUI.frmFSWorkspaceProperties wsProps = new JTXUI.frmFSWorkspaceProperties();
            IJTXDatabase db = m_configApp.GetCurrentDatabase();
            IJTXDatabaseConnectionManager cm = new JTXDatabaseConnectionManagerClass();
            IJTXDatabaseConnection cnxn = cm.GetConnection(db.Alias);

            // AddWorkspace returning false leaves the database and the tree untouched.
            if (wsProps.AddWorkspace(cnxn))
            {
                IJTXDatabase2 db2 = (IJTXDatabase2)db;
                db2.InvalidateDataWorkspaceNames();
                m_configApp.RefreshObject(selectedObjects[0]);
            }
        }
    }
}
