/*
 * Toolbar group with one ChangeDatabaseCommand per database name known to the connection manager.
 * The names are read once in the constructor, so the list stays fixed for the life of the
 * instance. Attach passes the application on to every child button, which they need for OnClick
 * and Checked.
 */
using System.Drawing;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;

namespace ESRI.ArcGIS.JTXUI.Commands
{
    class ChangeDatabaseToolbar : IJTXToolbarGroup, IJTXToolbarItem 
	{
		#region Class Variables

		private IJTXApplication m_pApplication = null; 
		private string[] m_strDBNames;
		private IJTXToolbarButton[] m_pToolbarButtons;
        private IJTXDatabaseConnectionManager m_pDBConnMan = new JTXDatabaseConnectionManagerClass();
		#endregion

		public ChangeDatabaseToolbar() 
		{
			m_strDBNames = m_pDBConnMan.DatabaseNames;
			// Buttons run parallel to m_strDBNames, so index i of the group is the database named
			// m_strDBNames[i].
			m_pToolbarButtons = new IJTXToolbarButton[m_strDBNames.Length];
			for (int i=0;i<m_pToolbarButtons.Length;i++)
			{
				m_pToolbarButtons[i] = new ChangeDatabaseCommand(m_strDBNames[i]);
			}

		}

		#region IJTXToolbarGroup Members

		public int ItemCount
		{
			get	{return m_strDBNames.Length;}
		}

		/// <summary>
		/// index must be from 0 to ItemCount - 1.
		/// </summary>
		public void GetItem(int index, ref ESRI.ArcGIS.JTXUI.IJTXToolbarItemDef itemDef)
		{
			itemDef.Item = m_pToolbarButtons[index];
			// StartGroup is false, so no separator is placed before any of the buttons.
			itemDef.StartGroup = false;
		}
		#endregion

		#region IJTXToolbarItem Members

		public void Attach(object initData)
		{
			if(initData is IJTXApplication) 
				m_pApplication = (IJTXApplication) initData;

			for (int i=0;i<m_pToolbarButtons.Length;i++)
			{
				// Without this forwarding, each child button's m_pApplication stays null.
				m_pToolbarButtons[i].Attach(initData);
			}
		}

		public string Name
		{
			get	{	return "ESRI.ArcGIS.JTXUI.Commands.ChangeDatabaseToolbar"; }		
		}

		public string Caption
		{
			get	{ return Properties.Resources.ChangeDatabaseCaption;	}
		}

		public string ToolTip
		{
			get	{ return Properties.Resources.ChangeDatabaseDesc; }
		}

		public bool Enabled
		{
			get	{ return true; }
		}

		public bool Visible
		{
			get	{ return true; }
		}

		public bool Checked
		{
			get	{ return false;	}
		}

		public Image Icon
		{
			get	{ return null; }
		}

		#endregion
	}
}
