namespace ESRI.ArcGIS.JTXUI.Controls
{
    internal partial class CtrlDateProperty
    {
        private System.ComponentModel.IContainer components = null;
        private System.Windows.Forms.TextBox txtDateNone;
        private System.Windows.Forms.CheckBox chkDateOn;
        private System.Windows.Forms.Label lblPropertyName;
        private System.Windows.Forms.DateTimePicker dateTimePicker1;

        protected override void Dispose(bool disposing)
        {
            if (disposing && (components != null))
            {
                components.Dispose();
            }
            base.Dispose(disposing);
        }

        #region Component Designer generated code

        private void InitializeComponent()
        {
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlDateProperty));
            this.txtDateNone = new System.Windows.Forms.TextBox();
            this.chkDateOn = new System.Windows.Forms.CheckBox();
            this.lblPropertyName = new System.Windows.Forms.Label();
            this.dateTimePicker1 = new System.Windows.Forms.DateTimePicker();
            this.SuspendLayout();
            // 
            // txtDateNone
            // 
            resources.ApplyResources(this.txtDateNone, "txtDateNone");
            this.txtDateNone.Name = "txtDateNone";
            // 
            // chkDateOn
            // 
            this.chkDateOn.Checked = true;
            this.chkDateOn.CheckState = System.Windows.Forms.CheckState.Checked;
            resources.ApplyResources(this.chkDateOn, "chkDateOn");
            this.chkDateOn.Name = "chkDateOn";
            this.chkDateOn.CheckedChanged += new System.EventHandler(this.chkDateOn_CheckedChanged);
            // 
            // lblPropertyName
            // 
            resources.ApplyResources(this.lblPropertyName, "lblPropertyName");
            this.lblPropertyName.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPropertyName.Name = "lblPropertyName";
            // 
            // dateTimePicker1
            // 
            this.dateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Short;
            resources.ApplyResources(this.dateTimePicker1, "dateTimePicker1");
            this.dateTimePicker1.Name = "dateTimePicker1";
            this.dateTimePicker1.ValueChanged += new System.EventHandler(this.dateTimePicker1_ValueChanged);
            // 
            // CtrlDateProperty
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.dateTimePicker1);
            this.Controls.Add(this.lblPropertyName);
            this.Controls.Add(this.chkDateOn);
            this.Controls.Add(this.txtDateNone);
            this.Name = "CtrlDateProperty";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
    }
}
