using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// A control that closes its popup when it is done.
	/// </summary>
	public interface IJTXPopup
	{
		event EventHandler ControlClosing;
	}

	/// <summary>
	/// Shows a control as a popup under another control, until the user clicks elsewhere or the control closes itself.
	/// </summary>
	public class ControlPopupWrapper
	{
		private readonly ToolStripDropDown m_dropDown = new ToolStripDropDown();
		private readonly Control m_control;

		public ControlPopupWrapper(Control control)
		{
			m_control = control;
			ToolStripControlHost host = new ToolStripControlHost(control) { AutoSize = false, Size = control.Size, Margin = Padding.Empty, Padding = Padding.Empty };
			m_dropDown.Padding = Padding.Empty;
			m_dropDown.Items.Add(host);
			if (control is IJTXPopup)
				((IJTXPopup)control).ControlClosing += (s, e) => m_dropDown.Close();
		}

		public void Show(Control nextTo)
		{
			m_dropDown.Show(nextTo, 0, nextTo.Height);
			m_control.Focus();
		}
	}
}
