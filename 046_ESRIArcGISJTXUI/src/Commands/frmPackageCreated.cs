/*
 * Shows a fixed dialog with a read-only box holding the package path given to the constructor;
 * Enter and Escape both close it with OK.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    /// <summary>
    /// Tells where a workflow package that was not shared was written.
    /// </summary>
    internal class frmPackageCreated : Form
    {
        private Label lblCreated;
        private TextBox txtPath;
        private Button cmdOK;

        public frmPackageCreated(string packagePath)
        {
            InitializeComponent();
            txtPath.Text = packagePath;
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmPackageCreated));
            this.lblCreated = new Label();
            this.txtPath = new TextBox();
            this.cmdOK = new Button();
            this.SuspendLayout();
            resources.ApplyResources(this.lblCreated, "lblCreated");
            this.lblCreated.Name = "lblCreated";
            this.txtPath.ReadOnly = true;
            resources.ApplyResources(this.txtPath, "txtPath");
            this.txtPath.Name = "txtPath";
            this.cmdOK.DialogResult = DialogResult.OK;
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.AcceptButton = this.cmdOK;
            this.CancelButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.Controls.Add(this.lblCreated);
            this.Controls.Add(this.txtPath);
            this.Controls.Add(this.cmdOK);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.Name = "frmPackageCreated";
            this.ResumeLayout(false);
        }
    }
}
