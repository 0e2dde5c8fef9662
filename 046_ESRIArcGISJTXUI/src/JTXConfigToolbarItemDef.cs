/*
 * Holds the settings of one toolbar entry for the configuration tool: the item it shows plus the
 * StartGroup and ShowText flags. Both classes only store values, and JTXToolbarItemDef has no
 * members.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
	#region internal class JTXToolbarItemDef

	internal class JTXToolbarItemDef
	{
		public JTXToolbarItemDef()
		{
		}
	}
	#endregion

	#region internal class JTXConfigToolbarItemDef

	internal class JTXConfigToolbarItemDef : IJTXToolbarItemDef
	{
		#region Private Members

		/// <summary>
		/// Null until a caller assigns Item; nothing here checks that it is set.
		/// </summary>
		private IJTXToolbarItem m_pItem;
		private bool m_bStartGroup;
		private bool m_bShowText;
		#endregion

		#region Public Properties

		public IJTXToolbarItem Item
		{
			get
			{
				return m_pItem;
			}
			set
			{
				m_pItem = value;
			}
		}
		public bool StartGroup
		{
			get
			{
				return m_bStartGroup;
			}
			set
			{
				m_bStartGroup = value;
			}
		}
		public bool ShowText
		{
			get
			{
				return m_bShowText;
			}
			set
			{
				m_bShowText = value;
			}
		}
		#endregion

		public JTXConfigToolbarItemDef()
		{
		}
	}
	#endregion
}
