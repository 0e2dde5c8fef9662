/*
 * Shows, read-only, the REST and SOAP addresses that a map service will have on the chosen server.
 * Attach stores the database, service name and server connection, then builds both addresses in
 * one pass. Each address starts from the connection's SERVERURL property, falling back to its URL
 * property. The "arcgis/admin" segment is then swapped for a REST or SOAP path, and the optional
 * folder, the service name and "/MapServer" are appended. The folder must be set through
 * ServiceFolder before Attach, because the text boxes are filled only from Attach. This panel adds
 * nothing to the property set, and its validation always passes.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
    public class AOICapabilitiesControl : UserControl, IJTXPublishServicePanel
    {

        #region member vars
        /// <summary>
        /// Connection supplied by Attach; while it is null, neither text box is filled.
        /// </summary>
        IAGSServerConnectionName m_ipServerName = null;
        /// <summary>
        /// The folder name comes only from ServiceFolder; while it is empty, no folder segment is
        /// added to either address.
        /// </summary>
        string m_strServiceName = "", m_strFolderName = "";
        private IContainer components = null;
        private Label lblAOI;
        private Label labelREST;
        private Label labelSOAP;
        private TextBox txt_REST;
        private TextBox txt_SOAP;

        /// <summary>
        /// Optional: every log call checks it for null first, so the addresses are still built
        /// without a database.
        /// </summary>
        IJTXDatabase m_ipDatabase = null;

        #endregion

        #region constructor
        public AOICapabilitiesControl()
        {
            InitializeComponent();
        }
        #endregion

        #region properties
        /// <summary>
        /// Write-only, and read only while Attach builds the addresses, so a folder set after
        /// Attach appears only once Attach runs again.
        /// </summary>
        public string ServiceFolder
        {
            set { m_strFolderName = value; }
        }
        #endregion

        #region private methods
        /// <summary>
        /// Builds the REST address. For example, SERVERURL "server/arcgis/admin" with folder "Jobs"
        /// and service "Maps" becomes "server/arcgis/rest/services", then
        /// "server/arcgis/rest/services/Jobs/Maps/MapServer".
        /// </summary>
        private void PopulateRESTURL()
        {
            if (m_ipDatabase != null)
            {
                m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateRESTURL..");
            }

            // Without a connection or a service name there is nothing to build, and the text box
            // keeps whatever it already shows.
            if (m_ipServerName == null)
                return;

            if (string.IsNullOrEmpty(m_strServiceName))
            {
                return;
            }

            if (m_ipDatabase != null)
            {
                m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateRESTURL Extracting ConnectionProperties..");
            }

            IPropertySet ipServerProps = m_ipServerName.ConnectionProperties;
            string strServerUrl = "";

            // A missing property can make GetProperty throw; the catch turns that into an empty
            // string so the URL fallback below is still tried.
            try
            {
                strServerUrl = (string)ipServerProps.GetProperty("SERVERURL");
            }
            catch (Exception)
            {
                strServerUrl = "";
            }

            if (m_ipDatabase != null)
            {
                m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateRESTURL SERVERURL Property value is: " + strServerUrl);
            }

            try
            {
                // URL is read only when SERVERURL gave nothing.
                if (string.IsNullOrEmpty(strServerUrl))
                {
                    strServerUrl = (string)ipServerProps.GetProperty("URL");

                    if (m_ipDatabase != null)
                    {
                        m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateRESTURL URL Property value is: " + strServerUrl);
                    }

                }
            }
            catch (Exception ex)
            {
                if (m_ipDatabase != null)
                {
                    m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateRESTURL Caught exception - " + ex.Message + ", with StackTrace - " + ex.StackTrace);
                    strServerUrl = "";
                }

                strServerUrl = "";
            }

            // If neither property gave a value, the text box is left untouched.
            if (string.IsNullOrEmpty(strServerUrl))
            {
                if (m_ipDatabase != null)
                {
                    m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateRESTURL Unable to retrieve Server URL");
                }
                return;
            }

            //Replace ${server_url_folder}/${service_name}/MapServer/ to "http://{server_name}:{port}/arcgis/rest/services/${service_name}
            strServerUrl = strServerUrl.Replace("arcgis/admin", "arcgis/rest/services");

            if (m_ipDatabase != null)
            {
                m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateRESTURL ServerURL after Replace is: " + strServerUrl);
            }

            // The folder sits between the base address and the service name.
            if (!string.IsNullOrEmpty(m_strFolderName))
            {
                strServerUrl = strServerUrl + "/" + m_strFolderName;
            }


            strServerUrl = strServerUrl + "/" + m_strServiceName;
            strServerUrl = strServerUrl + "/MapServer";

            txt_REST.Clear();
            txt_REST.Text = strServerUrl;
        }

        /// <summary>
        /// Same steps as the REST address, but with "arcgis/services" as the replacement.
        /// "server/arcgis/admin", folder "Jobs" and service "Maps" give
        /// "server/arcgis/services/Jobs/Maps/MapServer".
        /// </summary>
        private void PopulateSOAPURL()
        {
            if (m_ipServerName == null)
                return;

            if (string.IsNullOrEmpty(m_strServiceName))
            {
                return;
            }

            IPropertySet ipServerProps = m_ipServerName.ConnectionProperties;
            string strServerUrl = "";

            try
            {
                strServerUrl = (string)ipServerProps.GetProperty("SERVERURL");
            }
            catch (Exception)
            {
                strServerUrl = "";
            }

            if (m_ipDatabase != null)
            {
                m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateSOAPURL SERVERURL Property value is: " + strServerUrl);
            }

            try
            {
                if (string.IsNullOrEmpty(strServerUrl))
                {
                    strServerUrl = (string)ipServerProps.GetProperty("URL");

                    if (m_ipDatabase != null)
                    {
                        m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateSOAPURL URL Property value is: " + strServerUrl);
                    }
                }
            }
            catch (Exception ex)
            {
                if (m_ipDatabase != null)
                {
                    m_ipDatabase.LogMessage(5, 1000, "AOICapabilitiesControl: PopulateSOAPURL Caught exception - " + ex.Message + ", with StackTrace - " + ex.StackTrace);
                    strServerUrl = "";
                }

                strServerUrl = "";
            }

            // Unlike the REST path, an empty address returns here without logging.
            if (string.IsNullOrEmpty(strServerUrl))
                return;

            strServerUrl = strServerUrl.Replace("arcgis/admin", "arcgis/services");

            if (!string.IsNullOrEmpty(m_strFolderName))
            {
                strServerUrl = strServerUrl + "/" + m_strFolderName;
            }

            strServerUrl = strServerUrl + "/" + m_strServiceName;
            strServerUrl = strServerUrl + "/MapServer";


            txt_SOAP.Clear();
            txt_SOAP.Text = strServerUrl;
        }

        #endregion

        #region IJTXServiceEditorPanel Members
        /// <summary>
        /// The only place either address is computed. It stores its arguments first, because both
        /// builders read them from the fields.
        /// </summary>
        public void Attach(IJTXDatabase ipDB, string strServiceName, IAGSServerConnectionName ipServerConnectionName)
        {
            m_ipDatabase = ipDB;
            m_ipServerName = ipServerConnectionName;
            m_strServiceName = strServiceName;

            PopulateRESTURL();
            PopulateSOAPURL();
        }

        /// <summary>
        /// There is nothing editable here, so validation always passes.
        /// </summary>
        public bool ValidateProperties()
        {
            return true;
        }

        public string PanelName
        {
            get
            {
                return Properties.Resources.ServiceEditorPanelAOICapabilities;
            }
        }

        /// <summary>
        /// This panel contributes no settings to the service properties.
        /// </summary>
        public void SetProperties(IPropertySet ipServerProps)
        {
        }
        #endregion

        #region designer
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Text and layout come from the resource file, and both address boxes are read-only so the
        /// user can copy but not edit them.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(AOICapabilitiesControl));
            this.lblAOI = new Label();
            this.labelREST = new Label();
            this.labelSOAP = new Label();
            this.txt_REST = new TextBox();
            this.txt_SOAP = new TextBox();
            this.SuspendLayout();
            // 
            // lblAOI
            // 
            resources.ApplyResources(this.lblAOI, "lblAOI");
            this.lblAOI.Name = "lblAOI";
            // 
            // labelREST
            // 
            resources.ApplyResources(this.labelREST, "labelREST");
            this.labelREST.Name = "labelREST";
            // 
            // labelSOAP
            // 
            resources.ApplyResources(this.labelSOAP, "labelSOAP");
            this.labelSOAP.Name = "labelSOAP";
            // 
            // txt_REST
            // 
            resources.ApplyResources(this.txt_REST, "txt_REST");
            this.txt_REST.BackColor = Color.White;
            this.txt_REST.Name = "txt_REST";
            this.txt_REST.ReadOnly = true;
            // 
            // txt_SOAP
            // 
            resources.ApplyResources(this.txt_SOAP, "txt_SOAP");
            this.txt_SOAP.BackColor = Color.White;
            this.txt_SOAP.Name = "txt_SOAP";
            this.txt_SOAP.ReadOnly = true;
            // 
            // AOICapabilitiesControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.White;
            this.BorderStyle = BorderStyle.FixedSingle;
            this.Controls.Add(this.txt_SOAP);
            this.Controls.Add(this.txt_REST);
            this.Controls.Add(this.labelSOAP);
            this.Controls.Add(this.labelREST);
            this.Controls.Add(this.lblAOI);
            this.Name = "AOICapabilitiesControl";
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
