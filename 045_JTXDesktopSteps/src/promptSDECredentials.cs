/*
 * Prompts for a user name and password for one data workspace and builds its connection properties
 * from them. PropertySet looks up the active job-tracking database and finds the data workspace
 * whose DatabaseID matches the one given. It takes that workspace's basic connection properties
 * and sets USER, PASSWORD and VERSION from the text boxes and the workspace name.
 */
using System.Windows.Forms;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// Asks for the user name and password of a job's data workspace. PropertySet is the workspace's connection
	/// properties in the active database, with the user, password and version to connect with.
	/// </summary>
	public class promptSDECredentials : Form
	{
		private readonly IJTXDataWorkspaceName m_ipWorkspaceName;
		private TextBox txtUser, txtPassword;

		public promptSDECredentials(IJTXDataWorkspaceName ipWorkspaceName)
		{
			m_ipWorkspaceName = ipWorkspaceName;
			Text = "Database Login: " + ipWorkspaceName.Name;
			ClientSize = new System.Drawing.Size(300, 110);
			FormBorderStyle = FormBorderStyle.FixedDialog;
			MaximizeBox = MinimizeBox = ShowInTaskbar = false;
			StartPosition = FormStartPosition.CenterScreen;
			txtUser = new TextBox { Name = "txtUser", Location = new System.Drawing.Point(90, 12), Width = 198 };
			txtPassword = new TextBox { Name = "txtPassword", UseSystemPasswordChar = true, Location = new System.Drawing.Point(90, 40), Width = 198 };
			Button cmdOK = new Button { Text = "OK", DialogResult = DialogResult.OK, Location = new System.Drawing.Point(132, 76) };
			Button cmdCancel = new Button { Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new System.Drawing.Point(213, 76) };
			Controls.AddRange(new Control[] { new Label { Text = "User:", Location = new System.Drawing.Point(12, 15), Width = 75 }, txtUser,
				new Label { Text = "Password:", Location = new System.Drawing.Point(12, 43), Width = 75 }, txtPassword, cmdOK, cmdCancel });
			AcceptButton = cmdOK;
			CancelButton = cmdCancel;
		}

		public IPropertySet PropertySet
		{
			get
			{
				// Each read of the property fetches the active database again and writes the
				// current contents of the text boxes.
				IJTXDatabaseConnection ipConnection = (IJTXDatabaseConnection)new JTXDatabaseManagerClass().GetActiveDatabase(false);
				IPropertySet ipProps = null;
				// Every workspace is compared, so when more than one has a matching ID the last
				// one wins.
				for (int i = 0; i < ipConnection.DataWorkspaceCount; i++)
					if (ipConnection.get_DataWorkspace(i).DatabaseID == m_ipWorkspaceName.DatabaseID)
						ipProps = ((IJTXWorkspaceConfiguration2)ipConnection.get_DataWorkspace(i)).BasicConnectionProperties;
				ipProps.SetProperty("USER", txtUser.Text);
				ipProps.SetProperty("PASSWORD", txtPassword.Text);
				// The version comes from the workspace name passed to the constructor, not from
				// anything the user typed.
				ipProps.SetProperty("VERSION", m_ipWorkspaceName.Version);
				return ipProps;
			}
		}
	}
}
