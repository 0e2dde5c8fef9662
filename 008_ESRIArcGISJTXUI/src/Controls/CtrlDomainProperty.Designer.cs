namespace ESRI.ArcGIS.JTXUI.Controls
{
    internal partial class CtrlDomainProperty
    {
        private System.ComponentModel.IContainer components = null;
        private CtrlDropdownBase ctrlDropdownBase1;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlDomainProperty));
            this.ctrlDropdownBase1 = new CtrlDropdownBase();
            this.SuspendLayout();
            // 
            // ctrlDropdownBase1
            // 
            resources.ApplyResources(this.ctrlDropdownBase1, "ctrlDropdownBase1");
            this.ctrlDropdownBase1.Index = 0;
            this.ctrlDropdownBase1.Name = "ctrlDropdownBase1";
            this.ctrlDropdownBase1.ItemsSelectedIndexChanged += new System.EventHandler(this.cboItems_SelectedIndexChanged);
            // 
            // CtrlDomainProperty
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Controls.Add(this.ctrlDropdownBase1);
            this.Name = "CtrlDomainProperty";
            this.ResumeLayout(false);
        }

        #endregion
    }
}
