/*
 * Presents the service capabilities as two check boxes, with Workflow Manager checked from the
 * start and AOI unchecked. The editor interface members do nothing here: Attach and SetProperties
 * are empty, and ValidateProperties always passes. The AOI choice therefore reaches the editor
 * only through the check box handler, which tells the enclosing editor to show or hide a panel.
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
    public class CapabilitiesControl : UserControl, IJTXPublishServicePanel
    {
        private IContainer components = null;
        private Label lblCapabilities;
        private Label labelChoose;
        private GroupBox groupBox1;
        /// <summary>
        /// Starts checked, as set in InitializeComponent.
        /// </summary>
        private CheckBox chkWorkflowManager;
        private CheckBox chkAOI;

        public CapabilitiesControl()
        {
            InitializeComponent();
        }

        #region IJTXServiceEditorPanel Members

        public void Attach(IJTXDatabase ipDB, string strServiceName, IAGSServerConnectionName ipServerConnectionName)
        {
        }

        public bool ValidateProperties()
        {
            return true;
        }

        public string PanelName
        {
            get
            {
                return Properties.Resources.ServiceEditorPanelCapabilities;
            }
        }

        public void SetProperties(IPropertySet ipServerProps)
        {
        }
        #endregion

        /// <summary>
        /// Finds the editor two parents up by an 'as' cast and passes it the new AOI state, true
        /// when checked and false when cleared.
        /// </summary>
        private void chkAOI_CheckedChanged(object sender, EventArgs e)
        {
            WorkflowManagerServiceEditor2 ipEditor = this.Parent.Parent as WorkflowManagerServiceEditor2;

            if (chkAOI.Checked)
            {
                ipEditor.ShoworHidePanel(true);
            }
            else
            {
                ipEditor.ShoworHidePanel(false);
            }
        }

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
        /// Wires chkAOI_CheckedChanged here; the handler runs only on later changes, since the box
        /// starts unchecked and no state change happens during setup.
        /// </summary>
        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(CapabilitiesControl));
            this.lblCapabilities = new Label();
            this.labelChoose = new Label();
            this.groupBox1 = new GroupBox();
            this.chkAOI = new CheckBox();
            this.chkWorkflowManager = new CheckBox();
            this.groupBox1.SuspendLayout();
            this.SuspendLayout();
            // 
            // lblCapabilities
            // 
            resources.ApplyResources(this.lblCapabilities, "lblCapabilities");
            this.lblCapabilities.Name = "lblCapabilities";
            // 
            // labelChoose
            // 
            resources.ApplyResources(this.labelChoose, "labelChoose");
            this.labelChoose.Name = "labelChoose";
            // 
            // groupBox1
            // 
            resources.ApplyResources(this.groupBox1, "groupBox1");
            this.groupBox1.Controls.Add(this.chkAOI);
            this.groupBox1.Controls.Add(this.chkWorkflowManager);
            this.groupBox1.FlatStyle = FlatStyle.System;
            this.groupBox1.Name = "groupBox1";
            this.groupBox1.TabStop = false;
            // 
            // chkAOI
            // 
            resources.ApplyResources(this.chkAOI, "chkAOI");
            this.chkAOI.BackColor = Color.Transparent;
            this.chkAOI.Name = "chkAOI";
            this.chkAOI.UseVisualStyleBackColor = false;
            this.chkAOI.CheckedChanged += new EventHandler(this.chkAOI_CheckedChanged);
            // 
            // chkWorkflowManager
            // 
            resources.ApplyResources(this.chkWorkflowManager, "chkWorkflowManager");
            this.chkWorkflowManager.BackColor = Color.Transparent;
            this.chkWorkflowManager.Checked = true;
            this.chkWorkflowManager.CheckState = CheckState.Checked;
            this.chkWorkflowManager.Name = "chkWorkflowManager";
            this.chkWorkflowManager.UseVisualStyleBackColor = false;
            // 
            // CapabilitiesControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = AutoScaleMode.Font;
            this.BackColor = Color.White;
            this.BorderStyle = BorderStyle.FixedSingle;
            this.Controls.Add(this.groupBox1);
            this.Controls.Add(this.labelChoose);
            this.Controls.Add(this.lblCapabilities);
            this.Name = "CapabilitiesControl";
            this.groupBox1.ResumeLayout(false);
            this.groupBox1.PerformLayout();
            this.ResumeLayout(false);
            this.PerformLayout();
        }
        #endregion
    }
}
