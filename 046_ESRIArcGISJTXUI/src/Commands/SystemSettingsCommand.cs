/*
 * A toolbar button that opens the system settings dialog for the application's current database.
 * It is enabled only while GetCurrentDatabase returns a value. OnClick hands that database and the
 * application to the dialog and then shows it modally. When the dialog reports RefreshNeeded after
 * it closes, the command refreshes the database node of the first selected object that resolves to
 * one.
 */
namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Summary description for SystemSettingsCommand.
    /// </summary>
    internal class SystemSettingsCommand : IJTXToolbarButton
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
                return "SystemSettingsCommand";
            }
        }

        public string Caption
        {
            get
            {
                return Properties.Resources.SystemSettingsCommand;
            }
        }

        public string ToolTip
        {
            get
            {
                return Properties.Resources.SystemSettingsToolTip;
            }
        }

        public bool Enabled
        {
            get
            {
                return IsValidSystemSettings();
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
                return Properties.Resources.GenericOptions16;
            }
        }

        public void OnClick()
        {
            frmSettings pFrmSettings = new frmSettings();

            pFrmSettings.SetDatabase(m_configApp.GetCurrentDatabase(), m_configApp);
            pFrmSettings.ShowDialog();

            if (pFrmSettings.RefreshNeeded)
            {
                // With no selection nothing is refreshed, even when the dialog asks for it.
                foreach (IJTXConfigObject configObj in m_configApp.SelectedObjects)
                {
                    if (configObj != null)
                    {
                        // Null entries, objects with no database, and databases without a
                        // DatabaseObject are skipped, and the search moves on to the next object.
                        IJTXConfigManagerDatabase pConfigDB = m_configApp.GetDatabaseForCurrentObject(configObj);
                        if (pConfigDB != null && pConfigDB.DatabaseObject != null)
                        {
                            m_configApp.RefreshObject(pConfigDB.DatabaseObject);
                            // The loop stops after the first refresh, so a selection spanning
                            // several databases refreshes only the first database found.
                            break;
                        }
                    }
                }
            }
        }

        #endregion

        private bool IsValidSystemSettings()
        {
            return m_configApp.GetCurrentDatabase() != null;
        }
    }
}
