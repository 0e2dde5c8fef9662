/*
 * Shows the current user's profile in the user form. The form is editable only when the
 * configuration allows user updates and the user holds the update-profile privilege, and view-only
 * otherwise.
 */
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Command used to update user account information
	/// </summary>
	internal class UpdateUserInfoCommand : BaseCommand
	{
		public UpdateUserInfoCommand()
		{
			m_strName		= "ESRI.ArcGIS.JTXUI.Commands.UpdateUserInfoCommand";
			m_strCaption	= Properties.Resources.CaptionUpdateUserInfo;
			m_strToolTip	= Properties.Resources.CaptionUpdateUserInfo;
            SetIcon(Properties.Resources.cmd_update_user);
        }

		public override void OnClick()
		{
			IJTXDatabase database = m_pApplication.CurrentDatabase;
			frmUser frmUser = new frmUser(database);
			frmUser.User = ConfigurationCache.GetCurrentJTXUser();
            bool bCanModifyUser = ((IJTXConfiguration2)database.ConfigurationManager).CanUpdateUsers && ConfigurationCache.HasPrivilege(Constants.PRIV_CAN_UPDATE_USER_PROFILE);
			frmUser.ViewEditUser(bCanModifyUser, false);
			// On OK, the configuration cache is invalidated and then reinitialized from the
			// database, in that order, so the cached user details pick up the edits.
			if(frmUser.DialogResult == DialogResult.OK)
			{
				ConfigurationCache.InvalidateCache();
				ConfigurationCache.InitializeCache(database);
			}
		}
	}
}
