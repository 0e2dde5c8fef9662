using Infragistics.Win.UltraWinToolbars;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Send To menu
	/// </summary>
	class SendToMenu : BasicToolbar
	{
		/// <summary>
		/// Constructor
		/// </summary>
		public SendToMenu() :
			base(Resources.SendTo,
				new IJTXToolbarItem[] { new ExportObjectCommand() },
				new bool[] { true }, null)
		{
		}

		/// <summary>
		/// Initialize the items for this toolbar
		/// </summary>
		/// <param name="initData"></param>
		public override void Attach(object initData)
		{
			// Get the databases
			this.m_configApp = initData as IJTXConfigManagerApplication;
			System.Collections.Generic.List<IJTXConfigManagerDatabase> databases = m_configApp.CurrentDatabases;

			// Send To menu: an export command followed by one copy command for every configured
			// database apart from the one holding the selection.
			System.Collections.Generic.List<IJTXToolbarItem> commands = new System.Collections.Generic.List<IJTXToolbarItem>();
			System.Collections.Generic.List<bool> groups = new System.Collections.Generic.List<bool>();
			System.Collections.Generic.List<bool> showText = new System.Collections.Generic.List<bool>();

			// Add the Export command
			IJTXToolbarItemEdit exportCommand = new ExportObjectCommand();
			((IJTXToolbarItem)exportCommand).Attach(initData);
			exportCommand.Caption = Resources.SendToExportCaption;
			exportCommand.ToolTip = Resources.SendToExportTooltip;
			commands.Add((IJTXToolbarItem)exportCommand);
			// One group flag and one show-text flag are added for the export item, so the three
			// arrays match the item array in length.
			groups.Add(true);
			showText.Add(true);

			// Get selected database -- don't want to show that as an option in the list, better off exporting
			// to a file instead
			System.Collections.Generic.List<IJTXConfigObject> selObjects = this.m_configApp.SelectedObjects;
			IJTXConfigManagerDatabase selDatabase = null;
			if (selObjects.Count > 0)
				selDatabase = this.m_configApp.GetDatabaseForCurrentObject(selObjects[0]);

			// Add a menu item for every database (except selected database)
			foreach (IJTXConfigManagerDatabase db in databases)
			{
				// Databases are compared by name, so any database sharing the selected database's
				// name is left out as well.
				if (selDatabase == null || db.Name != selDatabase.Name)
				{
					IJTXToolbarItemEdit sendCommand = new CopyCommand();
					((IJTXToolbarItem)sendCommand).Attach(initData);
					sendCommand.Caption = db.Name;
                    sendCommand.ToolTip = string.Format(Resources.SendToSendItemTooltip, db.Name);
					commands.Add((IJTXToolbarItem)sendCommand);
					groups.Add(false);
					showText.Add(true);
				}
			}

			// Set the items in the base class
			m_items = commands.ToArray();
			m_groups = groups.ToArray();
			m_showtext = showText.ToArray();
		}
	}
}
