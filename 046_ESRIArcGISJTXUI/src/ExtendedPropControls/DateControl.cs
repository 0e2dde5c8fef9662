/*
 * Edits an optional default date for one entry of an IJTXAuxContainerConfig. Initialize binds the
 * control to a config and index and loads any stored default that parses as a date. After that,
 * toggling the checkbox or moving the picker writes straight into that config: the picker's value
 * as DateTime.ToString text while checked, or null while unchecked. ClearProperty drops the
 * binding, and the handlers stop writing once it is gone.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.ExtendedPropControls
{
    public class DateControl : UserControl, IExtendedPropertyConfiguration
    {
        /// <summary>
        /// Config whose default value this control writes; null before Initialize and after
        /// ClearProperty, which the handlers treat as "write nothing".
        /// </summary>
        private IJTXAuxContainerConfig m_pContainerConfig;
        /// <summary>
        /// Entry index inside m_pContainerConfig passed to every get/set call; -1 after
        /// ClearProperty.
        /// </summary>
        private int m_iIndex;

        public DateControl()
        {
            InitializeComponent();
        }

        #region IExtendedPropertyConfiguration Members

        /// <summary>
        /// Initialize the extended control for the provided IJtxAuxContainerconfig object and its container index value.
        /// </summary>
        public void Initialize(IWorkspace pWorkspace, IJTXAuxContainerConfig pAuxConfig, int index)
        {
            // Initialize the UI using the provided IJTXAutoContainerConfig.
            chbDefaultDate.Checked = false;
            // Starts from "no default" so a value that is missing or cannot be parsed leaves the
            // checkbox unchecked and the picker disabled.
            DTPDefaultDate.Enabled = false;

            // Set up references.
            m_pContainerConfig = pAuxConfig;
            m_iIndex = index;

            // Read default value that is maybe set.
            if (pAuxConfig.get_DefaultValue(index) != null && pAuxConfig.get_DefaultValue(index) != DBNull.Value && (string)pAuxConfig.get_DefaultValue(index) != "")
            {
                DateTime valueDate;
                // Parses with the current culture, matching the DateTime.ToString text the
                // handlers store; text that does not parse is ignored and nothing is written.
                if (DateTime.TryParse((string)pAuxConfig.get_DefaultValue(index), out valueDate))
                {
                    // The config is already bound here, so checking the box fires CheckedChanged
                    // and writes the picker's old value; setting Value next fires ValueChanged,
                    // which overwrites it with the parsed date. The final stored text is
                    // valueDate.ToString().
                    chbDefaultDate.Checked = true;
                    DTPDefaultDate.Enabled = true;
                    DTPDefaultDate.Value = valueDate;
                }
            }
        }

        /// <summary>
        /// Clear the extended control's property.
        /// </summary>
        public void ClearProperty()
        {
            // Clear the reference and fields.
            m_iIndex = -1;
            // With the config null, both change handlers return without writing, so later UI
            // changes no longer affect the released config.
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
        /// Keeps the picker usable only while a default is wanted. Checking stores the picker's
        /// current value as text, including its time part even though the picker shows a short
        /// date; unchecking stores null.
        /// </summary>
        private void chbDefaultDate_CheckedChanged(object sender, EventArgs e)
        {
            this.DTPDefaultDate.Enabled = this.chbDefaultDate.Checked;
            if (chbDefaultDate.Checked == true)
            {
                if (m_pContainerConfig != null)
                {
                    string dateSelect = this.DTPDefaultDate.Value.ToString();
                    m_pContainerConfig.set_DefaultValue(m_iIndex, dateSelect);
                }
            }
            else
            {
                if (m_pContainerConfig != null)
                    m_pContainerConfig.set_DefaultValue(m_iIndex, null);
            }

        }

        /// <summary>
        /// Uses the same rule as the checkbox handler, so the stored default always follows the
        /// picker while the box is checked.
        /// </summary>
        private void DTPDefaultDate_ValueChanged(object sender, EventArgs e)
        {
            if (chbDefaultDate.Checked == true)
            {
                if (m_pContainerConfig != null)
                {
                    string dateSelect = this.DTPDefaultDate.Value.ToString();
                    m_pContainerConfig.set_DefaultValue(m_iIndex, dateSelect);
                }
            }
            else
            {
                if (m_pContainerConfig != null)
                    m_pContainerConfig.set_DefaultValue(m_iIndex, null);
            }
        }

        #region Component Designer generated code

        private System.ComponentModel.IContainer components;
        private System.Windows.Forms.CheckBox chbDefaultDate;
        private System.Windows.Forms.DateTimePicker DTPDefaultDate;
        private System.Windows.Forms.Label lblDefault;

        protected override void Dispose(bool disposing)
        {
            if (disposing && components != null)
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        /// <summary>
        /// Builds the checkbox, picker and label, applies their localized layout from resources and
        /// hooks up the two change handlers that write the default.
        /// </summary>
        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(DateControl));
            this.chbDefaultDate = new System.Windows.Forms.CheckBox();
            this.DTPDefaultDate = new System.Windows.Forms.DateTimePicker();
            this.lblDefault = new System.Windows.Forms.Label();
            this.SuspendLayout();
            // 
            // chbDefaultDate
            // 
            resources.ApplyResources(this.chbDefaultDate, "chbDefaultDate");
            this.chbDefaultDate.Name = "chbDefaultDate";
            this.chbDefaultDate.CheckedChanged += new System.EventHandler(this.chbDefaultDate_CheckedChanged);
            // 
            // DTPDefaultDate
            // 
            this.DTPDefaultDate.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            resources.ApplyResources(this.DTPDefaultDate, "DTPDefaultDate");
            this.DTPDefaultDate.Name = "DTPDefaultDate";
            this.DTPDefaultDate.ValueChanged += new System.EventHandler(this.DTPDefaultDate_ValueChanged);
            // 
            // lblDefault
            // 
            resources.ApplyResources(this.lblDefault, "lblDefault");
            this.lblDefault.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblDefault.Name = "lblDefault";
            // 
            // DateControl
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.chbDefaultDate);
            this.Controls.Add(this.DTPDefaultDate);
            this.Controls.Add(this.lblDefault);
            this.Name = "DateControl";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
    }
}
