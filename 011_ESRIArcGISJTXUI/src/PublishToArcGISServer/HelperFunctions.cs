using System;
using System.Collections.Generic;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTX.CommonUtilities;

using Constants = ESRI.ArcGIS.JTX.CommonUtilities.Constants;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.CatalogUI;
using ESRI.ArcGIS.Catalog;
using ESRI.ArcGIS.Server;

namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
    /// <summary>
    /// Static helpers for the publish dialog; every public method works on the caller's controls or
    /// connection names and holds no state between calls.
    /// </summary>
    class HelperFunctions
    {
        /// <summary>
        /// Returns null when the catalog has no GIS Servers folder, so every caller must check
        /// before casting it to a container.
        /// </summary>
        static private IGxObject GetGISServersFolder()
        {
            // The dialog is only used to reach its internal catalog; it is never shown.
            IGxDialog gxDialog = new GxDialogClass();
            gxDialog.AllowMultiSelect = false;

            IEnumGxObject enumGxObject = null;
            enumGxObject = ((IGxObjectContainer)gxDialog.InternalCatalog).Children;
            enumGxObject.Reset();

            IGxObject gxObject = null;
            IGxObject gisServerFolder = null;
            while ((gxObject = enumGxObject.Next()) != null)
            {
                if (gxObject is GxGISServersFolderClass || gxObject is IGxGISServersFolder)
                {
                    gisServerFolder = gxObject;
                    break;
                }
            }

            return gisServerFolder;
        }

        /// <summary>
        /// This function populates the drop-down box with any available server names.  The GIS Servers folder is located
        /// and each child object is iterated over.  If the connection mode is publisher or administrator, add the server
        /// to the dropdown box with the name of the connection.  At the end, set the first entry (create new connection)
        /// as the default.
        /// </summary>
        /// <param name="comboBox_ServerNames"></param>
        static public void PopulateServers(System.Windows.Forms.ComboBox comboBox_ServerNames)
        {
            // With no GIS Servers folder the drop-down is left as it was, not even cleared, and no
            // selection is made.
            IGxObject gisServerFolder = GetGISServersFolder();
            if (gisServerFolder == null)
                return;

            IEnumGxObject enumGxObject = ((IGxObjectContainer)gisServerFolder).Children;
            IGxObject gxObject = null;
            enumGxObject.Reset();
            comboBox_ServerNames.Items.Clear();

            // The create-new entry goes first with a null connection name and unknown type, so
            // index 0 always means "add a connection" and SelectedServerChanged can recognise it
            // by name.
            GISServerConnection gisServerConnection = new GISServerConnection(Properties.Resources.ServiceDefinitionServerCreate, null, esriAGSServerType.esriAGSServerTypeUnknown);
            comboBox_ServerNames.Items.Add(gisServerConnection);
            while ((gxObject = enumGxObject.Next()) != null)
            {
                if (gxObject is IGxAGSConnection)
                {
                    IAGSServerConnectionName serverConnName = ((IGxAGSConnection)gxObject).AGSServerConnectionName;

                    IAGSServerConnectionName3 serverConnName3 = (IAGSServerConnectionName3)serverConnName;
                    esriAGSConnectionMode connectionMode = serverConnName3.ConnectionMode;
                    esriAGSServerType serverType = serverConnName3.ServerType;

                    // User-mode connections are left out because publishing needs publisher or
                    // administrator rights.
                    if (connectionMode == esriAGSConnectionMode.esriAGSConnectionModePublisher ||
                        connectionMode == esriAGSConnectionMode.esriAGSConnectionModeAdmin)
                    {
                        GISServerConnection serverConnection = new GISServerConnection(gxObject.Name, serverConnName, serverType);
                        comboBox_ServerNames.Items.Add(serverConnection);
                    }
                }
            }

            // Index 0 is always the create-new entry, so this cannot be out of range after the add
            // above.
            comboBox_ServerNames.SelectedIndex = 0;
        }

        /// <summary>
        /// This function creates a new GIS server connection in the GIS Servers folder.  The existing connection names
        /// are remembered, then the add connection wizard (GxAddAGSConnection) is invoked.
        /// 
        /// Once done, the folder is refreshed and the first connection whose name was not there before is taken as the
        /// new one.  If its connection mode is publisher or administrator, it is added to the dropdown and selected.
        /// </summary>
        /// <param name="comboBox_ServerNames"></param>
        static public void CreateNewServer(System.Windows.Forms.ComboBox comboBox_ServerNames)
        {
            IAGSServerConnectionName serverConnName = null;
            string newName = "";
            // Names seen before the wizard runs; the new connection is found by name difference,
            // so a new connection whose name matches an earlier one is never detected.
            List<string> newServerList = new List<string>();
            try
            {
                IGxObject gisServerFolder = GetGISServersFolder();
                if (gisServerFolder == null)
                    return;

                IGxObjectContainer gisServerFolderContainer = (IGxObjectContainer)gisServerFolder;

                IEnumGxObject enumGxObject = gisServerFolderContainer.Children;

                //loop through existing server connections and save them 
                IGxObjectWizard gxObjectWizard = null;
                IGxObject gxObject = null;
                enumGxObject.Reset();
                while ((gxObject = enumGxObject.Next()) != null)
                {
                    // The add-connection item is matched both by type and by its class ID, so a
                    // different object of the same type is not invoked.
                    if (gxObject is GxAddAGSConnection && string.Equals(((IUID)gxObject.ClassID).Value.ToString(), "{11B2AC99-C0D3-4571-95DF-ED41FB4D7BCF}", StringComparison.InvariantCultureIgnoreCase))
                    {
                        gxObjectWizard = (IGxObjectWizard)gxObject;
                    }
                    if (gxObject is IGxAGSConnection)
                    {
                        IAGSServerConnectionName name = ((IGxAGSConnection)gxObject).AGSServerConnectionName;
                        newServerList.Add(gxObject.Name);
                    }
                }
                // Without the add-connection item there is no wizard to run, so the drop-down is
                // left unchanged.
                if (gxObjectWizard == null)
                    return;

                // Blocks until the user finishes or cancels the wizard; on cancel no new name
                // appears and the method returns below.
                gxObjectWizard.Invoke(0);

                //force a refresh
                gisServerFolder.Refresh();

                //get the new server name by looking at the difference
                enumGxObject = gisServerFolderContainer.Children;
                enumGxObject.Reset();
                // Only the first unseen name is taken, even if several connections appeared.
                while ((gxObject = enumGxObject.Next()) != null)
                {
                    if (gxObject is IGxAGSConnection)
                    {
                        IAGSServerConnectionName serverName = ((IGxAGSConnection)gxObject).AGSServerConnectionName;
                        String newServerName = gxObject.Name;
                        if (!newServerList.Contains(newServerName))
                        {
                            serverConnName = serverName;
                            newName = newServerName;
                            break;
                        }
                    }
                }

                //see if we got a server
                if (serverConnName == null)
                    return;

                //Add the new connection to the dropdown 
                IAGSServerConnectionName3 serverConnName3 = (IAGSServerConnectionName3)serverConnName;
                esriAGSConnectionMode connectionMode = serverConnName3.ConnectionMode;
                esriAGSServerType serverType = serverConnName3.ServerType;

                // A new connection without publisher or administrator rights is created in the
                // folder but not added to the drop-down.
                if (connectionMode == esriAGSConnectionMode.esriAGSConnectionModePublisher ||
                    connectionMode == esriAGSConnectionMode.esriAGSConnectionModeAdmin)
                {
                    GISServerConnection serverConnection = new GISServerConnection(newName, serverConnName, serverType);
                    comboBox_ServerNames.Items.Add(serverConnection);
                    comboBox_ServerNames.SelectedItem = serverConnection;
                }


            }
            catch (Exception)
            { }
        }

        /// <summary>
        /// When the selected server changes, update the server type label.  If the selected entry is the
        /// create new connection entry, the type is shown as unknown and no connection is returned.  Otherwise
        /// the type label is set from the connection and its server connection name is returned.
        /// </summary>
        /// <param name="comboBox_ServerNames"></param>
        /// <param name="lblServerTypeValue"></param>
        /// <returns></returns>
        static public IAGSServerConnectionName SelectedServerChanged(System.Windows.Forms.ComboBox comboBox_ServerNames, System.Windows.Forms.Label lblServerTypeValue)
        {
            // Assumes an item is selected; with SelectedIndex at -1 this indexer throws.
            GISServerConnection gisConnection = (GISServerConnection)comboBox_ServerNames.Items[comboBox_ServerNames.SelectedIndex];
            // The create-new entry is recognised by its display text, so a real connection with
            // the same name would be treated as create-new.
            if (gisConnection.ConnectionName == Properties.Resources.ServiceDefinitionServerCreate)
            {
                lblServerTypeValue.Text = Properties.Resources.ServiceDefinitionServerTypeUnknown;// Server Type: Unknown
                return null;
            }

            // Only the branches shown set the label; any other type leaves the previous text in
            // place while the connection is still returned.
            if (gisConnection.PublishServerType == esriPublishServerType.esriServerTypeArcObjects)
            {
                lblServerTypeValue.Text = Properties.Resources.ServiceDefinitionServerTypeAGS;// Server Type: ArcObjects
            }
            else if (gisConnection.PublishServerType == esriPublishServerType.esriServerTypeArcGISOnline)
            {
                lblServerTypeValue.Text = Properties.Resources.ServiceDefinitionServerTypeAGO;// Server Type: ArcGIS Online
            }
            else if (gisConnection.PublishServerType == esriPublishServerType.esriServerTypeSpatialDataServer)
            {
                lblServerTypeValue.Text = Properties.Resources.ServiceDefinitionServerTypeSDS;// Server Type: Spatial Data Server
            }

            return gisConnection.ServerConnection;
        }

        /// <summary>
        /// Connect to the given server and get the existing workflow services, both in the root and in every folder.  
        /// They are returned as a list of service items.
        /// </summary>
        /// <param name="ipServerConnectionName"></param>
        static public List<ServiceItem> GetExistingServices(IAGSServerConnectionName ipServerConnectionName)
        {
            List<ServiceItem> listServices = new List<ServiceItem>();

            try
            {
                // Opens a live connection to the server, which can be slow or fail; any failure
                // yields whatever was collected so far, possibly an empty list.
                IAGSServerConnection4 pServerConnection = (IAGSServerConnection4)((IName)ipServerConnectionName).Open();

                // An empty folder name lists the services in the root folder.
                IAGSEnumServerObjectName pEnumSO = pServerConnection.get_ServerObjectNamesEx("");
                pEnumSO.Reset();
                IAGSServerObjectName pSOName = null;
                //loop through the root services
                while ((pSOName = pEnumSO.Next()) != null)
                {
                    if (pSOName.Type == Constants.JTXSO_TYPE_NAME)
                    {
                        // Create a new ServiceItem class object and add it to the list 
                        ServiceItem serviceItem = new ServiceItem();
                        serviceItem.ServiceName = pSOName.Name;
                        // Root services get an empty folder, which GetExistingService treats as
                        // "no folder prefix".
                        serviceItem.ServiceFolder = "";
                        serviceItem.ServiceStatus = Properties.Resources.ServiceDefinitionPublishedStatus;
                        listServices.Add(serviceItem);
                    }
                }


                IEnumBSTR enumBSTR = pServerConnection.GetFolders(null);
                enumBSTR.Reset();
                string folderName = "";
                //loop through the folders
                while (!string.IsNullOrEmpty(folderName = enumBSTR.Next()))
                {
                    IAGSEnumServerObjectName pEnumSOFolder = pServerConnection.get_ServerObjectNamesEx(folderName);
                    pEnumSOFolder.Reset();
                    //loop through the services in the folder
                    while ((pSOName = pEnumSOFolder.Next()) != null)
                    {
                        if (pSOName.Type == Constants.JTXSO_TYPE_NAME)
                        {
                            // Create a new ServiceItem class object and add it to the list 
                            ServiceItem serviceItem = new ServiceItem();
                            String serviceName = pSOName.Name;
                            // Folder services come back as "folder/name"; only the part after the
                            // last slash is kept, e.g. "Jobs/Tracking" becomes "Tracking".
                            int index = serviceName.LastIndexOf('/');
                            if (index >= 0 && index < serviceName.Length)
                            {
                                serviceName = serviceName.Substring(index + 1);
                            }
                            serviceItem.ServiceName = serviceName;
                            serviceItem.ServiceFolder = folderName;
                            serviceItem.ServiceStatus = Properties.Resources.ServiceDefinitionPublishedStatus;
                            listServices.Add(serviceItem);
                        }
                    }
                }
            }
            catch (Exception ) {}
            return listServices;
        }

        /// <summary>
        /// Finds the workflow service configuration by full name, "folder/name" or just "name" at
        /// the root; returns null when it is not found or any call fails.
        /// </summary>
        static public IServerObjectConfiguration GetExistingService(string strServiceName, string strServiceFolder, IAGSServerConnectionName ipServerName)
        {
            IServerObjectConfiguration pServerObjectConfig = null;

            try
            {
                string strSON = null;
                if (!string.IsNullOrEmpty(strServiceFolder))
                    strSON = strServiceFolder + "/" + strServiceName;
                else
                    strSON = strServiceName;


                // Needs an administrator-capable connection; a publisher connection that cannot be
                // cast throws and the method returns null.
                IAGSServerConnectionAdmin pSAConA = (IAGSServerConnectionAdmin)((IName)ipServerName).Open();
                IServerObjectAdmin pSOAdm = pSAConA.ServerObjectAdmin;

                //Error can happen if there are no service types, then this function will throw an exception
                IEnumServerObjectConfiguration pEnumSOC = pSOAdm.GetConfigurations();
                pEnumSOC.Reset();
                // When the loop ends without a match the variable is left null by Next, so a
                // failed search returns null rather than the last configuration seen.
                while ((pServerObjectConfig = pEnumSOC.Next()) != null)
                {
                    // Both type and name must match, so a service of another type with the same
                    // name is skipped.
                    if (pServerObjectConfig.TypeName == Constants.JTXSO_TYPE_NAME && pServerObjectConfig.Name == strSON)
                    {
                        break;
                    }
                }
            }
            catch (Exception)
            {
            }

            return pServerObjectConfig;
        }
    }
}
