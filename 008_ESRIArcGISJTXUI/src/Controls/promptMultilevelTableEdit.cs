using System.Windows.Forms;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.Controls
{
	/// <summary>
	/// Picks the value of a multi-level table list cell, one drop-down per level.
	/// </summary>
	internal class promptMultilevelTableEdit : Form
	{
		private readonly CtrlMultiLevelTableList m_list;

		public promptMultilevelTableEdit(IWorkspace ipWorkspace, IJTXAuxRecord2 ipAuxRecord, int index)
		{
			DialogLayout.Begin(this, ipAuxRecord.get_PropAlias(index));
			m_list = new CtrlMultiLevelTableList(ipAuxRecord.get_TableListDisplayField(index).Split(',').Length);
			m_list.SetPropertyValue(ipWorkspace, ipAuxRecord, index);
			DialogLayout.Row(this, null, m_list, m_list.Height);
			DialogLayout.Buttons(this, null);
		}

		public object Value => m_list.Data;
	}
}
