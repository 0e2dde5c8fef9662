/*
 * Windows Forms panel for picking an ArcGIS Server connection and then one of that server's
 * existing services to overwrite during publishing. The constructor fills the server combo box.
 * Choosing a server lists the name, folder and status of each of its services in the grid.
 * ValidateProperties accepts only a real server with one selected row. SetProperties then writes
 * the connection, the chosen service's name and folder, the output location and an overwrite flag
 * into the caller's property set. m_ipServerName is set by both the selection handler and Attach,
 * so whichever ran last decides which connection is published.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.Geodatabase;
using System;
using System.Collections.Generic;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
    /// <summary>
    /// User control to choose a server and an existing service to overwrite during publish
    /// </summary>
    public class OverwriteServiceControl : System.Windows.Forms.UserControl, IJTXPublishServicePanel
    {
        IAGSServerConnectionName m_ipServerName;
        IJTXDatabase m_ipDatabase;
        public OverwriteServiceControl()
        {
            // This call is required by the Windows.Forms Designer.

            InitializeComponent();
            // Failures while filling the server list are swallowed so the control still
            // constructs; the combo box is then left empty.
            try{
                PopulateServers();
            }catch( Exception ){}
        }

        #region Class Members
        string m_strServiceName = "";
        #endregion

        private void btn_CreateNew_Click(object sender, System.EventArgs e)
        {
            HelperFunctions.CreateNewServer(this.comboBox_ServerNames);
        }

        private void comboBox_ServerNames_SelectedIndexChanged(object sender, System.EventArgs e)
        {
            IAGSServerConnectionName tmpName = HelperFunctions.SelectedServerChanged(this.comboBox_ServerNames,this.lblServerTypeValue);
            // Only a non-null result replaces the stored connection; otherwise the previous one
            // (possibly from Attach) is kept and its services are listed again.
            if (tmpName != null)
            {
                m_ipServerName = tmpName;
            }

            try
            {
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor;
                if (m_ipServerName != null)
                {
                    List<ServiceItem> listExisting = HelperFunctions.GetExistingServices(m_ipServerName);
                    // Rows are cleared before refilling so switching servers does not mix two
                    // servers' services; when no connection is known the old rows stay.
                    this.grid_ExistingServices.Rows.Clear();

                    foreach (ServiceItem iter in listExisting)
                    {
                        int index = this.grid_ExistingServices.Rows.Add();
                        DataGridViewRow row = this.grid_ExistingServices.Rows[index];

                        // Cell order must match the grid columns (name, folder, status) because
                        // SetProperties reads cells 0 and 1 back by index.
                        row.Cells[0].Value = iter.ServiceName;
                        row.Cells[1].Value = iter.ServiceFolder;
                        row.Cells[2].Value = iter.ServiceStatus;
                    }
                }

            }
            catch (System.Exception)
            {

            }
            finally
            {
                // Runs even when listing services throws, so the wait cursor never stays on.
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default;
            }
        }

        void PopulateServers()
        {
            HelperFunctions.PopulateServers(this.comboBox_ServerNames);
        }
        #region IJTXPublishServicePanel Members

        public void Attach(IJTXDatabase ipDB, string strServiceName, ESRI.ArcGIS.GISClient.IAGSServerConnectionName ipServerConnectionName)
        {
            m_ipDatabase = ipDB;
            m_ipServerName = ipServerConnectionName;
        }

        public bool ValidateProperties()
        {
            try
            {
                // If nothing is selected, or the item is not a GISServerConnection, this line or
                // the next throws and the catch below returns false.
                GISServerConnection selectedConnName = (GISServerConnection)this.comboBox_ServerNames.SelectedItem;
                // The combo box can hold an entry whose name is this resource string rather than a
                // real server; choosing it fails validation.
                if (ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionServerCreate == selectedConnName.ConnectionName)
                {
                    return false;
                }

                if (this.grid_ExistingServices.RowCount == 0)
                {
                    return false;
                }

                // The grid is single-select with full-row selection, so this demands exactly one
                // chosen service.
                if (this.grid_ExistingServices.SelectedRows.Count == 0)
                {
                    return false;
                }
            }
            catch (System.Exception)
            {
                return false;
            }

            return true;
        }

        public string PanelName
        {
            get
            {
                return ESRI.ArcGIS.JTXUI.Properties.Resources.ServiceDefinitionOverwriteControl;
            }
        }

        public void SetProperties(IPropertySet ipServiceProperties)
        {

            string serviceName = "";
            string serviceFolder = "";
            try
            {
                // With no selected row this throws; the catch leaves name and folder as empty
                // strings, and the properties below are still written.
                DataGridViewRow row = this.grid_ExistingServices.SelectedRows[0];
                DataGridViewCell cell1 = row.Cells[0];
                DataGridViewCell cell2 = row.Cells[1];
                serviceName = (string)cell1.Value;
                serviceFolder = (string)cell2.Value;
            }
            catch (System.Exception)
            {

            }
            ipServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_CONN_NAME, m_ipServerName);
            ipServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_NAME, serviceName);
            ipServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_FOLDER, serviceFolder);
            ipServiceProperties.SetProperty(Constants.PUBLISH_SERVICE_SD_LOCATION, JTXUtilities.GetJTXConnectionDirectory());
            // This flag tells the publisher to replace the chosen existing service rather than
            // create a new one.
            ipServiceProperties.SetProperty(Constants.JTXSO_SERVICE_OVERWRITE, true);
        }
        #endregion
        #region members
        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Button btn_CreateNew;
        private System.Windows.Forms.Label lblServerType;
        private System.Windows.Forms.ComboBox comboBox_ServerNames;
        private System.Windows.Forms.Label lblChoose;
        private System.Windows.Forms.DataGridView grid_ExistingServices;
        private DataGridViewTextBoxColumn Service;
        private DataGridViewTextBoxColumn ServiceFolder;
        private DataGridViewTextBoxColumn Status;
        private Label lblServerTypeValue;
        #endregion
        #region Component Designer generated code
        /// <summary> 
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary> 
        /// Required method for Designer support - do not modify 
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(OverwriteServiceControl));
            this.btn_CreateNew = new System.Windows.Forms.Button();
            this.lblServerType = new System.Windows.Forms.Label();
            this.comboBox_ServerNames = new System.Windows.Forms.ComboBox();
            this.lblChoose = new System.Windows.Forms.Label();
            this.grid_ExistingServices = new System.Windows.Forms.DataGridView();
            this.Service = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.ServiceFolder = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.Status = new System.Windows.Forms.DataGridViewTextBoxColumn();
            this.lblServerTypeValue = new System.Windows.Forms.Label();
            ((System.ComponentModel.ISupportInitialize)(this.grid_ExistingServices)).BeginInit();
            this.SuspendLayout();
            // 
            // btn_CreateNew
            // 
            this.btn_CreateNew.Image = global::ESRI.ArcGIS.JTXUI.Properties.Resources.ServerArcGISAdd16;
            resources.ApplyResources(this.btn_CreateNew, "btn_CreateNew");
            this.btn_CreateNew.Name = "btn_CreateNew";
            this.btn_CreateNew.UseVisualStyleBackColor = true;
            this.btn_CreateNew.Click += new System.EventHandler(this.btn_CreateNew_Click);
            // 
            // lblServerType
            // 
            resources.ApplyResources(this.lblServerType, "lblServerType");
            this.lblServerType.Name = "lblServerType";
            // 
            // comboBox_ServerNames
            // 
            this.comboBox_ServerNames.FormattingEnabled = true;
            resources.ApplyResources(this.comboBox_ServerNames, "comboBox_ServerNames");
            this.comboBox_ServerNames.Name = "comboBox_ServerNames";
            this.comboBox_ServerNames.SelectedIndexChanged += new System.EventHandler(this.comboBox_ServerNames_SelectedIndexChanged);
            // 
            // lblChoose
            // 
            resources.ApplyResources(this.lblChoose, "lblChoose");
            this.lblChoose.Name = "lblChoose";
            // 
            // grid_ExistingServices
            // 
            this.grid_ExistingServices.AllowUserToAddRows = false;
            this.grid_ExistingServices.AllowUserToDeleteRows = false;
            this.grid_ExistingServices.AllowUserToResizeRows = false;
            this.grid_ExistingServices.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill;
            this.grid_ExistingServices.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells;
            this.grid_ExistingServices.BackgroundColor = System.Drawing.Color.White;
            this.grid_ExistingServices.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D;
            this.grid_ExistingServices.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize;
            this.grid_ExistingServices.Columns.AddRange(new System.Windows.Forms.DataGridViewColumn[] {
            this.Service,
            this.ServiceFolder,
            this.Status});
            resources.ApplyResources(this.grid_ExistingServices, "grid_ExistingServices");
            this.grid_ExistingServices.MultiSelect = false;
            this.grid_ExistingServices.Name = "grid_ExistingServices";
            this.grid_ExistingServices.ReadOnly = true;
            this.grid_ExistingServices.RowHeadersVisible = false;
            this.grid_ExistingServices.RowHeadersWidthSizeMode = System.Windows.Forms.DataGridViewRowHeadersWidthSizeMode.DisableResizing;
            this.grid_ExistingServices.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect;
            // 
            // Service
            // 
            resources.ApplyResources(this.Service, "Service");
            this.Service.Name = "Service";
            this.Service.ReadOnly = true;
            // 
            // ServiceFolder
            // 
            resources.ApplyResources(this.ServiceFolder, "ServiceFolder");
            this.ServiceFolder.Name = "ServiceFolder";
            this.ServiceFolder.ReadOnly = true;
            // 
            // Status
            // 
            resources.ApplyResources(this.Status, "Status");
            this.Status.Name = "Status";
            this.Status.ReadOnly = true;
            // 
            // lblServerTypeValue
            // 
            resources.ApplyResources(this.lblServerTypeValue, "lblServerTypeValue");
            this.lblServerTypeValue.Name = "lblServerTypeValue";
            // 
            // OverwriteServiceControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.lblServerTypeValue);
            this.Controls.Add(this.grid_ExistingServices);
            this.Controls.Add(this.btn_CreateNew);
            this.Controls.Add(this.lblServerType);
            this.Controls.Add(this.comboBox_ServerNames);
            this.Controls.Add(this.lblChoose);
            this.Name = "OverwriteServiceControl";
            ((System.ComponentModel.ISupportInitialize)(this.grid_ExistingServices)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();

        }
        #endregion
    }
}
