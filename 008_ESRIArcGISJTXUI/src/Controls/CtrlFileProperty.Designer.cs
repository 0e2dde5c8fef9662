namespace ESRI.ArcGIS.JTXUI.Controls
{
    internal partial class CtrlFileProperty
    {
        private System.ComponentModel.IContainer components = null;
        protected System.Windows.Forms.TextBox txtBoxValue;
        private System.Windows.Forms.Label lblPropertyName;
        private System.Windows.Forms.Button cmdBrowse;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlFileProperty));
            this.txtBoxValue = new System.Windows.Forms.TextBox();
            this.lblPropertyName = new System.Windows.Forms.Label();
            this.cmdBrowse = new System.Windows.Forms.Button();
            this.SuspendLayout();
            // 
            // txtBoxValue
            // 
            resources.ApplyResources(this.txtBoxValue, "txtBoxValue");
            this.txtBoxValue.HideSelection = false;
            this.txtBoxValue.Name = "txtBoxValue";
            this.txtBoxValue.TextChanged += new System.EventHandler(this.txtBoxValue_TextChanged);
            // 
            // lblPropertyName
            // 
            resources.ApplyResources(this.lblPropertyName, "lblPropertyName");
            this.lblPropertyName.FlatStyle = System.Windows.Forms.FlatStyle.System;
            this.lblPropertyName.Name = "lblPropertyName";
            // 
            // cmdBrowse
            // 
            resources.ApplyResources(this.cmdBrowse, "cmdBrowse");
            this.cmdBrowse.Name = "cmdBrowse";
            this.cmdBrowse.UseVisualStyleBackColor = true;
            this.cmdBrowse.Click += new System.EventHandler(this.cmdBrowse_Click);
            // 
            // CtrlFileProperty
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.cmdBrowse);
            this.Controls.Add(this.lblPropertyName);
            this.Controls.Add(this.txtBoxValue);
            this.Name = "CtrlFileProperty";
            this.ResumeLayout(false);
            this.PerformLayout();
        }

        #endregion
    }
}
