/*
 * Shows the general settings of a service being published: the server connection's name in a
 * read-only box, and a check box for starting the service once it is created. Attach fills the
 * connection box, or shows a "no connection" text when no connection is given. SetProperties turns
 * the check box into a "STARTED" or "STOPPED" value under the start-after-create key. Validation
 * always passes.
 */
using System;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.GISClient;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX.CommonUtilities;
using Infragistics.Win.UltraWinEditors;

namespace ESRI.ArcGIS.JTXUI.PublishToArcGISServer
{
    public class GeneralProperties : UserControl, IJTXPublishServicePanel
    {

        #region member vars
        IAGSServerConnectionName m_ipServerName = null;
        IJTXDatabase m_ipDatabase = null;
        string m_strServiceName = "";
        private IContainer components = null;
        private Label lblGeneral;
        private Label lblGeneral2;
        private Label labelLine;
        private Label lblConnection;
        private UltraTextEditor txtConnection;
        private UltraTextEditor txtServerType;
        private Label labelTypeOfServer;
        private Label labelTypeOfService;
        private UltraTextEditor txtServiceType;
        private CheckBox chkStartImmediately;
        #endregion

        #region constructor
        public GeneralProperties()
        {
            InitializeComponent();
            
        }
        #endregion

        #region IJTXServiceEditorPanel Members
        /// <summary>
        /// With a null connection, the box shows the resource text ServiceNoConnection. Otherwise
        /// it shows the connection's NameString.
        /// </summary>
        public void Attach(IJTXDatabase ipDB, string strServiceName, IAGSServerConnectionName ipServerConnectionName)
        {
            m_ipDatabase = ipDB;
            m_ipServerName = ipServerConnectionName;
            m_strServiceName = strServiceName;

            if (m_ipServerName == null)
            {
                txtConnection.Clear();
                txtConnection.Text = Properties.Resources.ServiceNoConnection;
                return;
            }

            // A failure while casting or reading NameString is swallowed, leaving the connection
            // box with its previous text.
            try
            {
                // An explicit cast throws rather than giving null when the object is not an IName,
                // so the catch below handles that case.
                IName ipServerName = (IName)m_ipServerName;
                if (ipServerName == null)
                    return;

                txtConnection.Clear();
                txtConnection.Text = ipServerName.NameString;
            }
            catch (Exception)
            {
            }
        }

        public bool ValidateProperties()
        {
            return true;
        }

        public string PanelName
        {
            get 
            {
                return Properties.Resources.ServiceEditorPanelGeneral;
            }
        }

        /// <summary>
        /// The check box starts checked, so unless the user clears it the value written is
        /// "STARTED".
        /// </summary>
        public void SetProperties(IPropertySet ipServerProps)
        {
            ipServerProps.SetProperty(Constants.JTXSO_SERVICE_STARTAFTERCREATE,
                                            chkStartImmediately.Checked ? "STARTED" : "STOPPED");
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
        /// The three text boxes are read-only with white backgrounds set both on the control and
        /// through their Infragistics appearance objects.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(GeneralProperties));
            Infragistics.Win.Appearance appearance1 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance2 = new Infragistics.Win.Appearance();
            Infragistics.Win.Appearance appearance3 = new Infragistics.Win.Appearance();
            this.lblGeneral = new Label();
            this.lblGeneral2 = new Label();
            this.labelLine = new Label();
            this.lblConnection = new Label();
            this.txtConnection = new UltraTextEditor();
            this.txtServerType = new UltraTextEditor();
            this.labelTypeOfServer = new Label();
            this.labelTypeOfService = new Label();
            this.txtServiceType = new UltraTextEditor();
            this.chkStartImmediately = new CheckBox();
            ((ISupportInitialize)(this.txtConnection)).BeginInit();
            ((ISupportInitialize)(this.txtServerType)).BeginInit();
            ((ISupportInitialize)(this.txtServiceType)).BeginInit();
            this.SuspendLayout();
            // 
            // lblGeneral
            // 
            resources.ApplyResources(this.lblGeneral, "lblGeneral");
            this.lblGeneral.Name = "lblGeneral";
            // 
            // lblGeneral2
            // 
            resources.ApplyResources(this.lblGeneral2, "lblGeneral2");
            this.lblGeneral2.Name = "lblGeneral2";
            // 
            // labelLine
            // 
            this.labelLine.BackColor = SystemColors.ControlDark;
            resources.ApplyResources(this.labelLine, "labelLine");
            this.labelLine.Name = "labelLine";
            // 
            // lblConnection
            // 
            resources.ApplyResources(this.lblConnection, "lblConnection");
            this.lblConnection.Name = "lblConnection";
            // 
            // txtConnection
            // 
            resources.ApplyResources(this.txtConnection, "txtConnection");
            appearance1.BackColor = Color.White;
            this.txtConnection.Appearance = appearance1;
            this.txtConnection.BackColor = Color.White;
            this.txtConnection.Name = "txtConnection";
            this.txtConnection.ReadOnly = true;
            // 
            // txtServerType
            // 
            resources.ApplyResources(this.txtServerType, "txtServerType");
            appearance2.BackColor = Color.White;
            this.txtServerType.Appearance = appearance2;
            this.txtServerType.BackColor = Color.White;
            this.txtServerType.Name = "txtServerType";
            this.txtServerType.ReadOnly = true;
            // 
            // labelTypeOfServer
            // 
            resources.ApplyResources(this.labelTypeOfServer, "labelTypeOfServer");
            this.labelTypeOfServer.Name = "labelTypeOfServer";
            // 
            // labelTypeOfService
            // 
            resources.ApplyResources(this.labelTypeOfService, "labelTypeOfService");
            this.labelTypeOfService.Name = "labelTypeOfService";
            // 
            // txtServiceType
            // 
            resources.ApplyResources(this.txtServiceType, "txtServiceType");
            appearance3.BackColor = Color.White;
            this.txtServiceType.Appearance = appearance3;
            this.txtServiceType.BackColor = Color.White;
            this.txtServiceType.Name = "txtServiceType";
            this.txtServiceType.ReadOnly = true;
            // 
            // chkStartImmediately
            // 
            resources.ApplyResources(this.chkStartImmediately, "chkStartImmediately");
            this.chkStartImmediately.Checked = true;
            this.chkStartImmediately.CheckState = CheckState.Checked;
            this.chkStartImmediately.Name = "chkStartImmediately";
            this.chkStartImmediately.UseVisualStyleBackColor = true;
            // 
            // GeneralProperties
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.White;
            this.BorderStyle = BorderStyle.FixedSingle;
            this.Controls.Add(this.chkStartImmediately);
            this.Controls.Add(this.txtServiceType);
            this.Controls.Add(this.labelTypeOfService);
            this.Controls.Add(this.labelTypeOfServer);
            this.Controls.Add(this.txtServerType);
            this.Controls.Add(this.txtConnection);
            this.Controls.Add(this.lblConnection);
            this.Controls.Add(this.labelLine);
            this.Controls.Add(this.lblGeneral2);
            this.Controls.Add(this.lblGeneral);
            this.Name = "GeneralProperties";
            ((ISupportInitialize)(this.txtConnection)).EndInit();
            ((ISupportInitialize)(this.txtServerType)).EndInit();
            ((ISupportInitialize)(this.txtServiceType)).EndInit();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }

}
