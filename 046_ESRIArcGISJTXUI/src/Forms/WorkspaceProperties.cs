/*
 * Shows a modal dialog for a data workspace of a database connection, with its name, its DATABASE
 * connection property and a login. ViewWorkspace fills the boxes from the workspace, sets which
 * boxes are read-only and shows the dialog. The OK handler then writes the boxes back into the
 * same workspace and stores it, so the two share m_workspace and m_readOnly. AddWorkspace wraps
 * ViewWorkspace: it creates the workspace first and removes it again if the dialog is not
 * confirmed.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// A workspace of a database connection: its name, its database (the connection property DATABASE) and the
    /// current user's own login to it. A read-only workspace shows its name and database and saves only the login.
    /// </summary>
    internal class WorkspaceProperties : Form
    {
        /// <summary>
        /// The user and password boxes always start empty, since ViewWorkspace never fills them.
        /// They only matter on OK.
        /// </summary>
        internal TextBox txtName = new TextBox();
        internal TextBox txtDatabase = new TextBox();
        internal TextBox txtUser = new TextBox();
        internal TextBox txtPassword = new TextBox { UseSystemPasswordChar = true };
        internal Button cmdOK = new Button { Text = "OK" };
        /// <summary>
        /// Set by ViewWorkspace before ShowDialog and read by cmdOK_Click, so OK always acts on the
        /// workspace being shown.
        /// </summary>
        private IJTXWorkspaceConfiguration m_workspace;
        private bool m_readOnly;

        public WorkspaceProperties()
        {
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = false;
            ClientSize = new System.Drawing.Size(420, 190);
            Button cmdCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(330, 155) };
            cmdOK.Location = new System.Drawing.Point(245, 155);
            string[] labels = { Resources.NameColumn, Resources.DatabaseColumn, Resources.UsernameColumn, "Password" };
            TextBox[] boxes = { txtName, txtDatabase, txtUser, txtPassword };
            for (int i = 0; i < boxes.Length; i++)
            {
                // Row i sits 34 pixels below row i-1. For example, the password row (i = 3) puts
                // its label at y 117 and its box at y 114, above the buttons at y 155.
                Controls.Add(new Label { Text = labels[i], Location = new System.Drawing.Point(10, 15 + 34 * i), AutoSize = true });
                boxes[i].SetBounds(110, 12 + 34 * i, 300, 20);
                Controls.Add(boxes[i]);
            }
            Controls.AddRange(new Control[] { cmdOK, cmdCancel });
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            // cmdOK has no DialogResult of its own, so the dialog closes only when the handler
            // sets DialogResult after a successful store.
            cmdOK.Click += cmdOK_Click;
        }

        /// <summary>Adds a data workspace to the connection; it is removed again when the dialog is cancelled.</summary>
        public bool AddWorkspace(IJTXDatabaseConnection connection, out IJTXWorkspaceConfiguration workspace)
        {
            // The new workspace already exists in the connection before the user sees it, which is
            // why a cancel must undo it below.
            workspace = connection.AddDataWorkspace();
            if (ViewWorkspace(connection, ref workspace, false, true, Resources.AddDataWorkspaceCaption))
                return true;
            // Any result other than OK removes the workspace by its DatabaseID, and the out value
            // becomes null so the caller keeps no reference to it.
            connection.RemoveDataWorkspace(workspace.DatabaseID);
            workspace = null;
            return false;
        }

        /// <summary>Shows a workspace under the title; readOnly keeps its name and database, canRename lets its name change.</summary>
        public bool ViewWorkspace(IJTXDatabaseConnection connection, ref IJTXWorkspaceConfiguration workspace, bool readOnly, bool canRename, string title)
        {
            m_workspace = workspace;
            m_readOnly = readOnly;
            Text = title;
            txtName.Text = workspace.Name;
            // The name can be edited only when the dialog is writable and renaming is allowed.
            txtName.ReadOnly = readOnly || !canRename;
            // Convert.ToString turns a missing (null) DATABASE property into an empty string.
            txtDatabase.Text = Convert.ToString(((IJTXWorkspaceConfiguration2)workspace).BasicConnectionProperties.GetProperty("DATABASE"));
            txtDatabase.ReadOnly = readOnly;
            return ShowDialog() == DialogResult.OK;
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            try
            {
                // A read-only workspace skips the name and database. It still reaches the login
                // update and Store below.
                if (!m_readOnly)
                {
                    m_workspace.Name = txtName.Text;
                    // The basic property set is changed and then assigned back as
                    // ConnectionProperties, so the new DATABASE value is applied to the workspace.
                    ESRI.ArcGIS.esriSystem.IPropertySet props = ((IJTXWorkspaceConfiguration2)m_workspace).BasicConnectionProperties;
                    props.SetProperty("DATABASE", txtDatabase.Text);
                    ((IJTXWorkspaceConfiguration2)m_workspace).ConnectionProperties = props;
                }
                // An empty user name leaves the login unchanged, even if a password was typed.
                if (txtUser.Text.Length > 0)
                {
                    m_workspace.UpdateLogin(ConfigurationCache.GetCurrentSystemUser(false), txtUser.Text, txtPassword.Text, false);
                }
                // Runs in both modes, so a read-only workspace is still stored after a login
                // change.
                m_workspace.Store();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                // On failure DialogResult stays unset, so the dialog remains open and the user can
                // correct the input or cancel.
                MessageBox.Show(this, ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
