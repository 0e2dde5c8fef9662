/*
 * Lets the current user add or edit their individual login for a data workspace of the current
 * database. OnClick asks the user to pick a data workspace and finds the matching workspace
 * configuration in the current database's connection. When that workspace uses individual logins,
 * it opens the login properties dialog and adds a login if the user has none. A stored change
 * makes the database drop its cached data workspace names. The privilege behind Enabled is read
 * once in Attach.
 */
using System;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Command used to set the current user's individual login for a data workspace.
	/// </summary>
	internal class SetDatabaseLogin : BaseCommand
	{
		#region Data Members
		private bool m_canManageLogin;
		#endregion

		#region Constructor
		public SetDatabaseLogin()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.SetDatabaseLogin";
			m_strCaption = Properties.Resources.CaptionSetDatabaseLogin;
			m_strToolTip = Properties.Resources.CaptionSetDatabaseLogin;
		}
		#endregion
		
		#region Overridden Methods
		public override void Attach(object initData)
		{
			base.Attach (initData);
			
			// Read once at attach, so a change to the privilege takes effect only when Attach runs
			// again.
			m_canManageLogin = ConfigurationCache.GetPrivileges().Contains(Constants.PRIV_CAN_SET_DB_LOGIN);
		}
		public override bool Enabled
		{
			get
			{
				return m_canManageLogin;
			}
		}
		public override void OnClick()
		{
			IJTXDataWorkspaceName ipSelectedWorkspaceName;
			IJTXDatabaseSelector selector = ConfigurationCache.GetDataWorkspaceSelector(true);
			// A cancelled selector returns false, and a null selected name below is also treated
			// as no selection.
			if(!selector.DoModal(m_pApplication.CurrentDatabase, null, out ipSelectedWorkspaceName))
				return;//no selection

			if(ipSelectedWorkspaceName == null)
				return;

			IJTXDatabaseConnectionManager manager = new JTXDatabaseConnectionManagerClass();
			// The connection is looked up by the current database's alias.
			IJTXDatabaseConnection ipDatabaseConnection = manager.GetConnection(m_pApplication.CurrentDatabase.Alias);
			IJTXWorkspaceConfiguration ipWorkspace = null;
            
			//find the workspace that matches the selected data workspace ID.
			for(int i = 0;i < ipDatabaseConnection.DataWorkspaceCount;i++)
			{
				// Linear search by DatabaseID. Resetting to null on each miss leaves the variable
				// null when nothing matches, and the check below then ends the click.
				ipWorkspace = ipDatabaseConnection.get_DataWorkspace(i);
				if(ipWorkspace.DatabaseID == ipSelectedWorkspaceName.DatabaseID)
					break;
				ipWorkspace = null;
			}
			if(ipWorkspace == null)
				return;

			//if individual logins are NOT enabled, then no login is needed.
			if(!ipWorkspace.IndividualLogins)
				return;

			//get the login, if any, for the current user.
			IJTXWorkspaceLogin ipLogin = null;
			for(int i = 0;i < ipWorkspace.LoginCount;i++)
			{
				ipLogin = ipWorkspace.get_Login(i);
				// Logins are matched on JTX user name against the current system user, ignoring
				// case; ipLogin ends up null when none matches.
				if(ipLogin.JTXUserName.Equals(ConfigurationCache.GetCurrentSystemUser(false), StringComparison.OrdinalIgnoreCase))
					break;
				ipLogin = null;
			}
			//we run the login properties UI --adding a login if needed.
			try
			{
				bool bStored = false;
				if(ipLogin == null)
				{
					IJTXWorkspaceLogin ipNewWorkspaceLogin;
					// With no existing login, the dialog adds one for the current user; the
					// workspace is stored only when the dialog reports success.
					if(new IndividualLoginProperties(m_pApplication.CurrentDatabase).AddLogin(ConfigurationCache.GetCurrentSystemUser(false), true, ipWorkspace, out ipNewWorkspaceLogin))
					{
						ipWorkspace.Store();
						bStored = true;
					}
				}
				else
				{
					if(new IndividualLoginProperties(m_pApplication.CurrentDatabase).EditLogin(true, ipWorkspace, ipLogin, ConfigurationCache.GetCurrentSystemUser(false)))
					{
						ipWorkspace.Store();
						bStored = true;
					}
				}

				// The names are invalidated only after a store, so the cached data workspace names
				// are discarded whenever a login changes.
				if(bStored)
				{
					((IJTXDatabase2)m_pApplication.CurrentDatabase).InvalidateDataWorkspaceNames();
				}
			}
			catch(System.Runtime.InteropServices.COMException comExc)
			{
				// One specific COM error code gets the insufficient-permissions message, and any
				// other COM error shows its own message. Exceptions of other types are not caught
				// here.
				if(comExc.ErrorCode == -2147216100)
					MessageBox.Show(Properties.Resources.InsufficientPermissionsJTX_DB, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Stop);
				else
					MessageBox.Show(comExc.Message , Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Stop);
			}
		}
		#endregion
	}
}
