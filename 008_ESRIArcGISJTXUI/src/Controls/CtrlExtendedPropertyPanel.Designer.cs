namespace ESRI.ArcGIS.JTXUI.Controls
{
    public partial class CtrlExtendedPropertyPanel
    {
        private System.ComponentModel.IContainer components = null;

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
            System.ComponentModel.ComponentResourceManager resources = new System.ComponentModel.ComponentResourceManager(typeof(CtrlExtendedPropertyPanel));
            this.SuspendLayout();
            // 
            // CtrlExtendedPropertyPanel
            // 
            resources.ApplyResources(this, "$this");
            this.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font;
            this.Name = "CtrlExtendedPropertyPanel";
            this.ResumeLayout(false);
        }

        #endregion
    }
}
