using System;
using System.Collections.Generic;
using System.ComponentModel;
using System.Drawing;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    public class FrmShowExtPropSubpanel : frmShowSubpanel
    {
        private System.ComponentModel.IContainer components;

        /// <summary>
        /// Initializes a new instance of the <see cref="FrmShowExtPropSubpanel"/> class.
        /// </summary>
        public FrmShowExtPropSubpanel()
            : base(jtxJobPanelType.extPropPanel)
        {
        }

        #region Overrides
        /// <summary>
        /// Saves the panel and closes the form when all required fields are filled.
        /// </summary>
        /// <param name="sender">The source of the event.</param>
        /// <param name="e">An <see cref="T:System.EventArgs"/> that contains the event data.</param>
        protected override void cmdOK_Click(object sender, EventArgs e)
        {
            // The cast assumes the base class built an extended-properties subpanel from
            // extPropPanel; any other panel type would throw InvalidCastException here.
            if (((subpanelExProperties)m_pPanel).RequiredFieldsSatisfied)
            {
                // Save runs only after the required-field check, so an incomplete set of
                // properties is never written.
                m_pPanel.Save();
                this.Close();
                // DialogResult is set after Close so callers of ShowDialog still see OK once the
                // save has succeeded.
                DialogResult = DialogResult.OK;
            }
            else
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ExtPropFieldsRequiredError,
                    ESRI.ArcGIS.JTXUI.Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Hand);
                // Setting None keeps the dialog open after the error, so the user can fill the
                // required fields and press OK again.
                DialogResult = DialogResult.None;
            }
        }

        /// <summary>
        /// Update the list of properties that are editable in this panel
        /// </summary>
        /// <param name="properties"></param>
        public void RestrictProperties(ICollection<string> properties)
        {
            ((subpanelExProperties)m_pPanel).RestrictProperties(properties);
        }

        #endregion

        /// <summary>
        /// Clean up any resources being used.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            // components may be null when InitializeComponent was never called, so it is checked
            // before disposal.
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Windows Form Designer generated code
        /// <summary>
        /// Required method for Designer support - do not modify
        /// the contents of this method with the code editor.
        /// </summary>
        private void InitializeComponent()
        {
            this.components = new System.ComponentModel.Container();
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Text = "frmShowExtPropSubpanel";
        }
        #endregion
    }
}
