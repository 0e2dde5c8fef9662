using System;
using System.ComponentModel;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ExtendedPropControls
{
    /// <summary>
    /// Editor for an extended property whose default value is a folder path. The chosen path is
    /// written to the container config as the field's default value.
    /// </summary>
    public class FolderControl : UserControl, IExtendedPropertyConfiguration
    {
        private IJTXAuxContainerConfig m_pContainerConfig;
        private int m_iIndex;
        private IContainer components;
        private Button cmdBrowse;
        private Label lblDefault;
        private TextBox txtDefault;
        private FolderBrowserDialog folderBrowserDialog;

        public FolderControl()
        {
            InitializeComponent();
        }

        /// <summary>
        /// Called when a Container field is selected in the Extended Properties area of the Configuration Manager 
        /// </summary>
        /// <param name="pWorkspace">IWorkspace - Current workspace connection</param>
        /// <param name="pAuxConfig">IJTXAuxContainerConfig - Auxiliary Container config</param>
        /// <param name="index">Integer - Index of the field being updated</param>
        public void Initialize(IWorkspace pWorkspace, IJTXAuxContainerConfig pAuxConfig, int index)
        {
            // Empty the text box before the new config is saved, so the previous field's text is
            // not written to this field.
            m_pContainerConfig = null;
            txtDefault.Text = String.Empty;

            // Save the input properties
            m_pContainerConfig = pAuxConfig;
            // Kept so the event handlers below write to the same field until ClearProperty resets
            // it.
            m_iIndex = index;

            // Set the control text box
            if (m_pContainerConfig.get_DefaultValue(m_iIndex) is String)
            {
                // Setting Text raises txtDefault_TextChanged, which writes the same value back to
                // the config. A non-string default leaves the box empty.
                txtDefault.Text = (String)m_pContainerConfig.get_DefaultValue(m_iIndex);
            }
        }

        /// <summary>
        /// Called when you need to clear the property page
        /// </summary>
        public void ClearProperty()
        {
            // Clear the properties so we can't change them if the right-hand side is clicked
            m_iIndex = -1;
            // With the config null, the browse and text handlers do nothing, so edits made after
            // this no longer reach the previous field.
            m_pContainerConfig = null;
        }

        /// <summary>
        /// Right now this method is not implemented
        /// </summary>
        public void UpdateAuxProps()
        {
            // throw an exception if this gets called
            throw new Exception(Resources.MethodNotImplemented);
        }

        private void cmdBrowse_Click(object sender, EventArgs e)
        {
            // Does nothing before Initialize or after ClearProperty.
            if (m_pContainerConfig == null)
            {
                return;
            }

            if (folderBrowserDialog.ShowDialog() == DialogResult.OK)
            {
                // Setting the text box is the only write; TextChanged stores it.
                txtDefault.Text = folderBrowserDialog.SelectedPath;
            }
        }

        private void txtDefault_TextChanged(object sender, EventArgs e)
        {
            if (m_pContainerConfig == null)
            {
                return;
            }
            // Runs on every keystroke, so each partial path is stored as the default as it is
            // typed.
            m_pContainerConfig.set_DefaultValue(m_iIndex, txtDefault.Text);
        }

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        /// <param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FolderControl));
            this.cmdBrowse = new System.Windows.Forms.Button();
            this.lblDefault = new System.Windows.Forms.Label();
            this.txtDefault = new System.Windows.Forms.TextBox();
            this.folderBrowserDialog = new System.Windows.Forms.FolderBrowserDialog();
            this.SuspendLayout();
            // 
            // cmdBrowse
            // 
            resources.ApplyResources(this.cmdBrowse, "cmdBrowse");
            this.cmdBrowse.Name = "cmdBrowse";
            this.cmdBrowse.UseVisualStyleBackColor = true;
            this.cmdBrowse.Click += new System.EventHandler(this.cmdBrowse_Click);
            // 
            // lblDefault
            // 
            resources.ApplyResources(this.lblDefault, "lblDefault");
            this.lblDefault.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblDefault.Name = "lblDefault";
            // 
            // txtDefault
            // 
            resources.ApplyResources(this.txtDefault, "txtDefault");
            this.txtDefault.Name = "txtDefault";
            this.txtDefault.TextChanged += new System.EventHandler(this.txtDefault_TextChanged);
            // 
            // FolderControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cmdBrowse);
            this.Controls.Add(this.lblDefault);
            this.Controls.Add(this.txtDefault);
            this.Name = "FolderControl";
            this.ResumeLayout(false);
            this.PerformLayout();

        }

        #endregion
    }
}
