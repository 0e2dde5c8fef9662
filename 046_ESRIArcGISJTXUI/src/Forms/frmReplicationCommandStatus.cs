/*
 * Shows the result of a replication command modally. Its three properties pass straight through to
 * the window title, the status label and a read-only, scrolling message box.
 */
using System.ComponentModel;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// The outcome of a replication command: its title, whether it succeeded, and the messages of its tool.
    /// </summary>
    internal class frmReplicationCommandStatus : Form
    {
        private Label lblStatus;
        private TextBox txtMessages;
        private Button cmdOK;

        public frmReplicationCommandStatus()
        {
            InitializeComponent();
        }

        public string TitleMessage
        {
            get { return Text; }
            set { Text = value; }
        }

        public string Status
        {
            get { return lblStatus.Text; }
            set { lblStatus.Text = value; }
        }

        public string Messages
        {
            get { return txtMessages.Text; }
            set { txtMessages.Text = value; }
        }

        private void InitializeComponent()
        {
            ComponentResourceManager resources = new ComponentResourceManager(typeof(frmReplicationCommandStatus));
            this.lblStatus = new Label();
            this.txtMessages = new TextBox();
            this.cmdOK = new Button();
            this.SuspendLayout();
            resources.ApplyResources(this.lblStatus, "lblStatus");
            this.lblStatus.Name = "lblStatus";
            this.txtMessages.Multiline = true;
            this.txtMessages.ReadOnly = true;
            this.txtMessages.ScrollBars = ScrollBars.Vertical;
            resources.ApplyResources(this.txtMessages, "txtMessages");
            this.txtMessages.Name = "txtMessages";
            this.cmdOK.DialogResult = DialogResult.OK;
            resources.ApplyResources(this.cmdOK, "cmdOK");
            this.cmdOK.Name = "cmdOK";
            this.AcceptButton = this.cmdOK;
            this.CancelButton = this.cmdOK;
            resources.ApplyResources(this, "$this");
            this.Controls.Add(this.lblStatus);
            this.Controls.Add(this.txtMessages);
            this.Controls.Add(this.cmdOK);
            this.FormBorderStyle = FormBorderStyle.FixedDialog;
            this.MaximizeBox = false;
            this.MinimizeBox = false;
            this.ShowInTaskbar = false;
            this.Name = "frmReplicationCommandStatus";
            this.ResumeLayout(false);
        }
    }
}
