/*
 * A toolbar button that opens the workspace properties dialog on the system workspace of a
 * selected database node. It is enabled only when exactly one object is selected and that object
 * implements IDatabaseObject. OnClick gets a connection by the database's name from a new
 * connection manager. It then passes that connection's JTXSystemWorkspace by reference to
 * ViewWorkspace and reloads the application's database list when that call returns true.
 */
using System;
using System.Collections.Generic;


namespace ESRI.ArcGIS.JTXUI.Commands
{
    internal class UserPropertiesCommand : IJTXToolbarButton
    {
        #region IJTXToolbarItem Members

        private IJTXConfigManagerApplication m_configApp;

        public void Attach(object initData)
        {
            m_configApp = initData as IJTXConfigManagerApplication;
        }

        public string Name
        {
            get
            {
                return "UserPropertiesCommand";
            }
        }

        public string Caption
        {
            get
            {
                return Properties.Resources.UserPropertiesCaption;
            }
        }

        public string ToolTip
        {
            get
            {
                return Properties.Resources.UserPropertiesTooltip;
            }
        }

        public bool Enabled
        {
            get
            {
                // No selection, or two or more selected objects, disables the button.
                if (m_configApp.SelectedObjects.Count != 1)
                    return false;
                return m_configApp.SelectedObjects[0] is ConfigObjects.IDatabaseObject;
            }
        }

        public bool Visible
        {
            get
            {
                return true;
            }
        }

        public System.Drawing.Image Icon
        {
            get
            {
                return null;
            }
        }

        public void OnClick()
        {
            List<IJTXConfigObject> selObjects = m_configApp.SelectedObjects;
            // OnClick repeats the single-selection test itself because it does not consult
            // Enabled.
            if (selObjects.Count != 1)
                return;

            // This cast relies on the same IDatabaseObject type test that Enabled applies.
            ConfigObjects.IDatabaseObject pDatabaseObject = (ConfigObjects.IDatabaseObject)selObjects[0];

            // first get the workspace so we can open the dialog
            JTX.IJTXDatabaseConnectionManager pConnectionManager = new JTX.JTXDatabaseConnectionManager();
            Forms.WorkspaceProperties pWorkspEditor = new Forms.WorkspaceProperties();
            JTX.IJTXDatabaseConnection pDBConnection =
                pConnectionManager.GetConnection(pDatabaseObject.Database.Name);

            JTX.IJTXWorkspaceConfiguration pWrkspConfigRO = pDBConnection.JTXSystemWorkspace;

            try
            {
                // Any exception from the dialog or the list refresh is caught and discarded, so a
                // failure leaves the database list as it was and shows no message.
                if (pWorkspEditor.ViewWorkspace(pDBConnection, ref  pWrkspConfigRO, true, false, Properties.Resources.WMXSystemWorkspace))
                {
                    m_configApp.RefreshDatabaseList();
                }
            }
            catch (Exception)
            {
            }
       }

        #endregion
    }
}
