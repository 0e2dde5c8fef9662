/*
 * Lets a user pick the default value for one IJTXAuxContainerConfig entry from the coded values of
 * that entry's geodatabase domain. Initialize looks up the domain by name in the workspace, fills
 * the drop-down with one item per code, each showing the code's name and holding its value, and
 * preselects the code matching the stored default. While the list is being filled, m_bPopulating
 * mutes the selection handler. After filling, each selection writes the chosen code's value as a
 * string into the config. Clearing the selection writes null.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ExtendedPropControls
{
    public class DomainControl : UserControl, IExtendedPropertyConfiguration
    {
        /// <summary>
        /// Workspace that must also implement IWorkspaceDomains so the domain can be looked up by
        /// name.
        /// </summary>
        private IWorkspace m_pWorkspace;
        private IJTXAuxContainerConfig m_pContainerConfig;
        private int m_iIndex;
        /// <summary>
        /// True only while Initialize fills the list, so selection changes made by code are not
        /// written back to the config.
        /// </summary>
        private bool m_bPopulating;

        public DomainControl()
        {
            InitializeComponent();
        }

        #region IExtendedPropertyConfiguration Members

        /// <summary>
        /// Initialize the extended control for the provided IJtxAuxContainerconfig object and its container index value.
        /// </summary>
        public void Initialize(IWorkspace pWorkspace, IJTXAuxContainerConfig pAuxConfig, int index)
        {
            m_bPopulating = true;

            m_pWorkspace = pWorkspace;
            m_pContainerConfig = pAuxConfig;
            m_iIndex = index;

            // Read the domain values based on the domain name assigned.
            String fieldDomainName = m_pContainerConfig.get_FieldDomainName(index);
            IWorkspaceDomains pWorkspaceDomains = (IWorkspaceDomains)m_pWorkspace;
            // A null result leaves the cleared drop-down empty and the stored default untouched.
            IDomain pDomain = pWorkspaceDomains.get_DomainByName(fieldDomainName);
            cboDefault.Items.Clear();
            if (pDomain != null)
            {
                try
                {
                    // Only coded value domains are listed; any other domain type fails this cast,
                    // and the error dialog is shown before the exception is rethrown.
                    ICodedValueDomain pCodedValueDomain = (ICodedValueDomain)pDomain;

                    object splitPhase = pAuxConfig.get_DefaultValue(m_iIndex);
                    // Items are added in code order after the list was cleared, so i is also the
                    // combo index. For example, codes 1, 2, 3 with a stored default "2" select
                    // index 1. With no match, nothing is selected.
                    for (int i = 0; i < pCodedValueDomain.CodeCount; i++)
                    {
                        cboDefault.Items.Add(new DisplayItem<object>(pCodedValueDomain.get_Name(i), pCodedValueDomain.get_Value(i)));
                        if (splitPhase != DBNull.Value && pCodedValueDomain.get_Value(i).ToString() == (string)splitPhase)
                            cboDefault.SelectedIndex = i;
                    }
                }
                catch (Exception ex)
                {
                    MessageBox.Show(Properties.Resources.RequireCodedValueDomain, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                    throw ex;
                }
            }

            m_bPopulating = false;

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
        /// The config-null check stops writes before Initialize and after ClearProperty.
        /// </summary>
        private void cboDefault_SelectedIndexChanged(object sender, EventArgs e)
        {
            if (m_pContainerConfig == null) return;

            if (!m_bPopulating)
            {
                // A negative index means no item is selected; the default then becomes null.
                if (cboDefault.SelectedIndex < 0)
                {
                    m_pContainerConfig.set_DefaultValue(m_iIndex, null);
                }
                else
                {
                    // Stores the code's value, not its display name, as text, in the same string
                    // form Initialize compares against.
                    m_pContainerConfig.set_DefaultValue(m_iIndex, ((DisplayItem<object>)cboDefault.SelectedItem).Value.ToString());
                }
            }
            
        }

        #region Component Designer generated code

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.Label lblDefault;
        private System.Windows.Forms.ComboBox cboDefault;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Creates the label and the list-only combo box, so users can pick only listed codes, and
        /// wires the selection handler.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DomainControl));
            this.lblDefault = new System.Windows.Forms.Label();
            this.cboDefault = new System.Windows.Forms.ComboBox();
            this.SuspendLayout();
            // 
            // lblDefault
            // 
            resources.ApplyResources(this.lblDefault, "lblDefault");
            this.lblDefault.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblDefault.Name = "lblDefault";
            // 
            // cboDefault
            // 
            this.cboDefault.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList;
            resources.ApplyResources(this.cboDefault, "cboDefault");
            this.cboDefault.FormattingEnabled = true;
            this.cboDefault.Name = "cboDefault";
            this.cboDefault.SelectedIndexChanged += new System.EventHandler(this.cboDefault_SelectedIndexChanged);
            // 
            // DomainControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cboDefault);
            this.Controls.Add(this.lblDefault);
            this.Name = "DomainControl";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion

    }
}
