using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Controls
{
	/// <summary>
	/// A property name beside a drop-down list: one level of a domain, table list or multi-level table list editor.
	/// </summary>
	public class CtrlDropdownBase : UserControl
	{
		public Label lblPropertyName;
		public ComboBox cboItems;

		public event EventHandler ItemsSelectedIndexChanged;

		public CtrlDropdownBase()
		{
			// Sized before the list is added, so that the list's right anchor keeps it 4 pixels inside the control.
			Size = new System.Drawing.Size(350, 28);
			lblPropertyName = new Label { Location = new System.Drawing.Point(3, 6), Size = new System.Drawing.Size(140, 15), AutoEllipsis = true };
			cboItems = new ComboBox { Location = new System.Drawing.Point(146, 3), Width = 200, DropDownStyle = ComboBoxStyle.DropDownList, Anchor = AnchorStyles.Left | AnchorStyles.Right | AnchorStyles.Top };
			cboItems.SelectedIndexChanged += (s, e) => ItemsSelectedIndexChanged?.Invoke(this, e);
			Controls.Add(lblPropertyName);
			Controls.Add(cboItems);
		}

		/// <summary>
		/// The level of this drop-down among its siblings.
		/// </summary>
		public int Index { get; set; }
	}
}
