using System;
using System.Drawing;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Shows a user's account information; the full name and e-mail address are edited and stored when the user may
    /// be updated.
    /// </summary>
    public class frmUser : Form
    {
        private readonly TextBox txtUserName = new TextBox { Name = "txtUserName", ReadOnly = true, Bounds = new Rectangle(100, 10, 250, 20) };
        private readonly TextBox txtFullName = new TextBox { Name = "txtFullName", Bounds = new Rectangle(100, 38, 250, 20) };
        private readonly TextBox txtEmail = new TextBox { Name = "txtEmail", Bounds = new Rectangle(100, 66, 250, 20) };
        private readonly Button ok = new Button { Name = "ok", Bounds = new Rectangle(194, 100, 75, 23) };

        public frmUser(IJTXDatabase database)
        {
            Text = Resources.CaptionUser;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = ShowInTaskbar = false;
            StartPosition = FormStartPosition.CenterParent;
            ClientSize = new Size(360, 133);
            Button cancel = new Button { Name = "cancel", Text = Resources.Cancel, Bounds = new Rectangle(275, 100, 75, 23), DialogResult = DialogResult.Cancel };
            ok.Click += ok_Click;
            Controls.AddRange(new Control[]
            {
                new Label { Text = Resources.LabelUserName, Bounds = new Rectangle(10, 13, 90, 18) }, txtUserName,
                new Label { Text = Resources.LabelFullName, Bounds = new Rectangle(10, 41, 90, 18) }, txtFullName,
                new Label { Text = Resources.LabelEmail, Bounds = new Rectangle(10, 69, 90, 18) }, txtEmail, ok, cancel
            });
            AcceptButton = ok;
            CancelButton = cancel;
        }

        public IJTXUser User { get; set; }

        /// <summary>
        /// Shows the user modally; without the right to update users the fields are read-only and the dialog only
        /// closes. Group membership is not offered here.
        /// </summary>
        public void ViewEditUser(bool canUpdateUsers, bool canManageUserGroups)
        {
            txtUserName.Text = User.UserName;
            txtFullName.Text = User.FullName;
            txtEmail.Text = User.Email;
            txtFullName.ReadOnly = txtEmail.ReadOnly = !canUpdateUsers;
            ok.Text = canUpdateUsers ? Resources.OK : Resources.Close;
            ok.Tag = canUpdateUsers;
            ShowDialog();
        }

        private void ok_Click(object sender, EventArgs e)
        {
            if (!(bool)ok.Tag)
            {
                DialogResult = DialogResult.Cancel;
                return;
            }
            IJTXUserConfig config = (IJTXUserConfig)User;
            config.FullName = txtFullName.Text;
            config.Email = txtEmail.Text;
            config.Store();
            DialogResult = DialogResult.OK;
        }
    }
}
