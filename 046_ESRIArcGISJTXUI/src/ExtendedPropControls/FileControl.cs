/*
 * Edits two settings of one IJTXAuxContainerConfig entry: a default file path and the file-dialog
 * filter used to browse for it. Initialize binds the control to the config and index, then loads
 * both values into text boxes. From then on, each keystroke in either box is written straight to
 * the config. The Browse button opens a file dialog restricted by the current filter text and puts
 * the chosen path in the default box. That box's change handler then stores the path. The filter
 * is read and written through IJTXAuxContainerConfig2, so the config must implement that
 * interface.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ExtendedPropControls
{
    public class FileControl : UserControl, IExtendedPropertyConfiguration
    {
        /// <summary>
        /// Config receiving edits; the text handlers skip writing while it is null.
        /// </summary>
        private IJTXAuxContainerConfig m_pContainerConfig;
        private int m_iIndex;

        public FileControl()
        {
            InitializeComponent();
        }

        #region IExtendedPropertyConfiguration Members

        /// <summary>
        /// Initialize the extended control for the provided IJtxAuxContainerconfig object and its container index value.
        /// </summary>
        public void Initialize(IWorkspace pWorkspace, IJTXAuxContainerConfig pAuxConfig, int index)
        {
            // Empty the text box before the new config is saved, so the previous field's text is
            // not written to this field.
            m_pContainerConfig = null;
            txtDefault.Text = String.Empty;

            // Set up references.
            m_pContainerConfig = pAuxConfig;
            m_iIndex = index;

            // Cast required for the filter accessors, which exist only on IJTXAuxContainerConfig2.
            IJTXAuxContainerConfig2 pAuxContainerConfig2 = (IJTXAuxContainerConfig2)m_pContainerConfig;

            // Defaults tab
            if (m_pContainerConfig.get_DefaultValue(m_iIndex) != null && m_pContainerConfig.get_DefaultValue(m_iIndex) is string)
            {
                // Assigning the text raises TextChanged with the config already set, which writes
                // the same value back. A non-string default leaves the box empty.
                txtDefault.Text = (string)m_pContainerConfig.get_DefaultValue(m_iIndex);
            }
            // The config is bound by now, so this assignment fires txtFilter_TextChanged, which
            // writes the same filter back.
            txtFilter.Text = pAuxContainerConfig2.get_Filter(m_iIndex);
        }

        /// <summary>
        /// Clear the extended control's property.
        /// </summary>
        public void ClearProperty()
        {
            // Clear the reference and fields.
            m_iIndex = -1;
            m_pContainerConfig = null;
        }

        /// <summary>
        /// Update AuxProps property with the control's values.
        /// </summary>
        public void UpdateAuxProps()
        {
            throw new Exception(ESRI.ArcGIS.JTXUI.Properties.Resources.MethodNotImplemented);
        }

        #endregion

        /// <summary>
        /// The filter text must use the dialog's "description|pattern" pairs, for example "Text
        /// files|*.txt". Malformed text makes the Filter setter throw, and the exception message is
        /// shown under an invalid filter caption. Cancelling leaves the default unchanged.
        /// </summary>
        private void cmdBrowse_Click(object sender, EventArgs e)
        {
            try
            {
                openFileDialog.Filter = txtFilter.Text;
                openFileDialog.Multiselect = false;
                openFileDialog.RestoreDirectory = true;
                if (openFileDialog.ShowDialog() == DialogResult.OK)
                {
                    // Assigning the path fires txtDefault_TextChanged, which stores it as the new
                    // default.
                    txtDefault.Text = openFileDialog.FileName;
                }
            }
            catch (Exception ex)
            {
                MessageBox.Show(ex.Message, Properties.Resources.InvalidFilter);
            }
        }

        /// <summary>
        /// Writes on every change, so an emptied box stores an empty string rather than null.
        /// </summary>
        private void txtDefault_TextChanged(object sender, EventArgs e)
        {
            if (m_pContainerConfig != null)
            {
                m_pContainerConfig.set_DefaultValue(m_iIndex, txtDefault.Text);
            }
        }

        /// <summary>
        /// Filter edits go to the config at once and are used by the next Browse click.
        /// </summary>
        private void txtFilter_TextChanged(object sender, EventArgs e)
        {
            if (m_pContainerConfig != null)
            {
                IJTXAuxContainerConfig2 pAuxContainerConfig2 = (IJTXAuxContainerConfig2)m_pContainerConfig;
                pAuxContainerConfig2.set_Filter(m_iIndex, txtFilter.Text);
            }
        }

        #region Component Designer generated code

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Label lblDefault;
        private System.Windows.Forms.TextBox txtDefault;
        private System.Windows.Forms.TextBox txtFilter;
        private System.Windows.Forms.Label lblFilter;
        private System.Windows.Forms.Button cmdBrowse;
        private System.Windows.Forms.OpenFileDialog openFileDialog;
        private System.Windows.Forms.Label label1;
        private System.Windows.Forms.Label label2;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(FileControl));
            this.lblDefault = new System.Windows.Forms.Label();
            this.txtDefault = new System.Windows.Forms.TextBox();
            this.txtFilter = new System.Windows.Forms.TextBox();
            this.lblFilter = new System.Windows.Forms.Label();
            this.cmdBrowse = new System.Windows.Forms.Button();
            this.openFileDialog = new System.Windows.Forms.OpenFileDialog();
            this.label1 = new System.Windows.Forms.Label();
            this.label2 = new System.Windows.Forms.Label();
            this.SuspendLayout();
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
            // txtFilter
            // 
            resources.ApplyResources(this.txtFilter, "txtFilter");
            this.txtFilter.Name = "txtFilter";
            this.txtFilter.TextChanged += new System.EventHandler(this.txtFilter_TextChanged);
            // 
            // lblFilter
            // 
            resources.ApplyResources(this.lblFilter, "lblFilter");
            this.lblFilter.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblFilter.Name = "lblFilter";
            // 
            // cmdBrowse
            // 
            resources.ApplyResources(this.cmdBrowse, "cmdBrowse");
            this.cmdBrowse.Name = "cmdBrowse";
            this.cmdBrowse.UseVisualStyleBackColor = true;
            this.cmdBrowse.Click += new System.EventHandler(this.cmdBrowse_Click);
            // 
            // label1
            // 
            resources.ApplyResources(this.label1, "label1");
            this.label1.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label1.Name = "label1";
            // 
            // label2
            // 
            resources.ApplyResources(this.label2, "label2");
            this.label2.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.label2.Name = "label2";
            // 
            // FileControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.label2);
            this.Controls.Add(this.label1);
            this.Controls.Add(this.cmdBrowse);
            this.Controls.Add(this.lblFilter);
            this.Controls.Add(this.txtFilter);
            this.Controls.Add(this.lblDefault);
            this.Controls.Add(this.txtDefault);
            this.Name = "FileControl";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

    }
}
