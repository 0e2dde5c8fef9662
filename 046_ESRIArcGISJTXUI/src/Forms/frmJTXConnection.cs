/*
 * Shows a modal dialog for the name and DATABASE path of a connection held by the connection
 * manager. m_oldName picks the action on OK: null adds a new connection, and a name updates the
 * connection stored under that name. AddDatabase and EditProperties set m_oldName, show the
 * dialog, and after OK read the trimmed name back from the box. They then fetch the saved basic
 * connection properties by that name from a new manager. A blank name or a manager exception keeps
 * the dialog open.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// A database connection: its name and the database it opens (the connection property DATABASE). AddDatabase
    /// creates a connection, EditProperties renames or repoints one; both return true when the user saved.
    /// </summary>
    internal class frmJTXConnection : Form
    {
        internal TextBox txtName = new TextBox();
        internal TextBox txtDatabase = new TextBox();
        internal Button cmdOK = new Button();
        /// <summary>
        /// Null means add mode; otherwise it holds the name the connection had before editing,
        /// which UpdateConnection needs to find it.
        /// </summary>
        private string m_oldName;
        /// <summary>
        /// Set only by a successful add in cmdOK_Click.
        /// </summary>
        private IJTXDatabaseConnection m_connection;

        public frmJTXConnection()
        {
            Text = Resources.DatabaseConfiguration;
            FormBorderStyle = FormBorderStyle.FixedDialog;
            MaximizeBox = MinimizeBox = false;
            ClientSize = new System.Drawing.Size(420, 130);
            Button cmdCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(330, 92) };
            Button cmdBrowse = new Button { Text = "...", Location = new System.Drawing.Point(380, 44), Width = 30 };
            cmdOK.Text = "OK";
            cmdOK.Location = new System.Drawing.Point(245, 92);
            txtName.SetBounds(110, 12, 300, 20);
            txtDatabase.SetBounds(110, 46, 265, 20);
            Controls.AddRange(new Control[] {
                new Label { Text = Resources.NameColumn, Location = new System.Drawing.Point(10, 15), AutoSize = true },
                new Label { Text = Resources.DatabaseColumn, Location = new System.Drawing.Point(10, 49), AutoSize = true },
                txtName, txtDatabase, cmdBrowse, cmdOK, cmdCancel });
            AcceptButton = cmdOK;
            CancelButton = cmdCancel;
            cmdOK.Click += cmdOK_Click;
            // The browse button fills the database box with the chosen file's path, using the XML
            // file filter.
            cmdBrowse.Click += delegate
            {
                OpenFileDialog dlg = new OpenFileDialog { Filter = Resources.XMLFileFilter };
                if (dlg.ShowDialog(this) == DialogResult.OK)
                    txtDatabase.Text = dlg.FileName;
            };
        }

        /// <summary>Asks for a new connection and creates it; the connection and its properties come back.</summary>
        public bool AddDatabase(out IJTXDatabaseConnection connection, out IPropertySet props)
        {
            // Clearing m_oldName before showing puts the OK handler in add mode.
            m_oldName = null;
            bool saved = ShowDialog() == DialogResult.OK;
            // Returned whatever the result. After a cancel on a new form it is still null.
            connection = m_connection;
            // txtName was trimmed on OK, so the properties are looked up under the same name
            // AddConnection used.
            props = saved ? new JTXDatabaseConnectionManagerClass().GetBasicConnectionProps(txtName.Text) : null;
            return saved;
        }

        /// <summary>Shows a connection's name and properties and saves the changes.</summary>
        public bool EditProperties(ref string name, ref IPropertySet props)
        {
            m_oldName = name;
            txtName.Text = name;
            // A missing DATABASE property shows as an empty box, because Convert.ToString returns
            // an empty string for null.
            txtDatabase.Text = Convert.ToString(props.GetProperty("DATABASE"));
            if (ShowDialog() != DialogResult.OK)
                return false;
            name = txtName.Text;
            // The properties are read again under the possibly new name, so the caller gets what
            // UpdateConnection saved rather than the old set.
            props = new JTXDatabaseConnectionManagerClass().GetBasicConnectionProps(name);
            return true;
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            // A blank or all-space name is refused before any manager call.
            if (txtName.Text.Trim().Length == 0)
            {
                MessageBox.Show(this, Resources.AliasNotSpecified, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }
            try
            {
                IJTXDatabaseConnectionManager manager = new JTXDatabaseConnectionManagerClass();
                // For example, EditProperties with name "A" renamed to " B " calls
                // UpdateConnection("A", "B", path).
                if (m_oldName == null)
                    m_connection = manager.AddConnection(txtName.Text.Trim(), txtDatabase.Text);
                else
                    manager.UpdateConnection(m_oldName, txtName.Text.Trim(), txtDatabase.Text);
                // The box is trimmed so that AddDatabase and EditProperties read the same name
                // that was saved.
                txtName.Text = txtName.Text.Trim();
                DialogResult = DialogResult.OK;
            }
            catch (Exception ex)
            {
                MessageBox.Show(this, ex.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
            }
        }
    }
}
