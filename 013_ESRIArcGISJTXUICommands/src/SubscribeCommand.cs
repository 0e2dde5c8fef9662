/*
 * Opens the multi-subscribe dialog for notifications, gated by a subscribe privilege that is read
 * once in Attach. Notifications need an email address, so OnClick first checks the current user's
 * email. When it is missing and the user may edit their profile, it shows a prompt and opens the
 * user form. The email is then read again, and the command stops with an error if it is still
 * empty.
 */
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Command used to subscribe the current user to notifications.
	/// </summary>
	internal class SubscribeCommand : BaseCommand
	{
		#region Data Members
		private bool m_CanSubscribeNotifications;
		#endregion

		#region Constructor
		public SubscribeCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.SubscribeCommand";
			m_strCaption = Properties.Resources.CaptionSubscribe;
			m_strToolTip = Properties.Resources.CaptionSubscribe;

			SetIcon(Properties.Resources.cmd_subscribe);
		}
		#endregion

		#region Overridden Methods
		public override void Attach(object initData)
		{
			base.Attach (initData);

			m_CanSubscribeNotifications = ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_CAN_SUBSCRIBE_NOTIFICATIONS);
		}

		public override bool Enabled
		{
			get
			{
				return m_CanSubscribeNotifications;
			}
		}

		public override void OnClick()
		{
			IJTXDatabase database = m_pApplication.CurrentDatabase;
			string strEmail = ConfigurationCache.GetCurrentJTXUser().Email;

			//an email address is needed to receive notifications.
			if (string.IsNullOrEmpty(strEmail))
			{
				// The configuration must allow user updates and the user must hold the
				// update-profile privilege; otherwise only the email check below runs.
				if (((IJTXConfiguration2)database.ConfigurationManager).CanUpdateUsers && ConfigurationCache.HasPrivilege(Constants.PRIV_CAN_UPDATE_USER_PROFILE))
				{
					MessageBox.Show(Properties.Resources.PromptSetEmail);
					frmUser frmUser = new frmUser(database);
					frmUser.User = ConfigurationCache.GetCurrentJTXUser();
					frmUser.ViewEditUser(true, false);
				}

				// Read again from the cache because the user form may have just set it.
				strEmail = ConfigurationCache.GetCurrentJTXUser().Email;
				if (string.IsNullOrEmpty(strEmail))
				{
					MessageBox.Show(Properties.Resources.EmailNotSet, Properties.Resources.Error);
					return;
				}
			}

			Forms.frmMultiSubscribe frmSubscribe = new Forms.frmMultiSubscribe(database, strEmail);
			frmSubscribe.ShowDialog();
		}
		#endregion
	}
}
