/*
 * Toolbar command that shows the replication management dialog for the current database, modally
 * and centred on the application's parent window. Enabled and OnClick both test for a current
 * database, so a click with none open returns without showing anything. After the dialog closes,
 * whatever its result, a single selected configuration object is refreshed.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Forms;

namespace ESRI.ArcGIS.JTXUI.Commands
{

	/// <summary>
	/// Opens the replication management dialog for the current database.
	/// </summary>
	public class ManageReplicationCommand : IJTXToolbarButton
	{
		#region Members

		private IJTXConfigManagerApplication m_configApp;

		#endregion

		#region IJTXToolbarItem Members

		public void Attach(object initData)
		{
			this.m_configApp = initData as IJTXConfigManagerApplication;
		}

		public string Name
		{
			get { return "ManageReplicationCommand"; }
		}

		public string Caption
		{
			get { return Properties.Resources.ManageReplicationCaption; }
		}

		public string ToolTip
		{
			get { return Properties.Resources.ManageReplicationTooltip; }
		}

		public bool Enabled
		{
			get
			{
				if (null != this.m_configApp.GetCurrentDatabase())
					return true;

				return false;
			}
		}

		public bool Visible
		{
			get { return true; }
		}

		public System.Drawing.Image Icon
		{
			get { return Properties.Resources.ReplicasManage16; }
		}

		#endregion

		#region IJTXToolbarButton Members

		public void OnClick()
		{
			IJTXDatabase db = this.m_configApp.GetCurrentDatabase();
			if (null == db)
				return;

            frmManageReplication2 frmReplication = new frmManageReplication2(db, this.m_configApp);
            frmReplication.StartPosition = FormStartPosition.CenterParent;
            // ParentWindow is cast with as, so a parent that is not an IWin32Window passes null
            // and the dialog gets no explicit owner.
            frmReplication.ShowDialog(this.m_configApp.ParentWindow as IWin32Window);

            //refresh configuration structure.
            if (null != this.m_configApp.SelectedObjects && this.m_configApp.SelectedObjects.Count == 1)
            {
                IJTXConfigObject selObject = this.m_configApp.SelectedObjects[0];
                this.m_configApp.RefreshObject(selObject);
            }
        }

		#endregion
	}
}
