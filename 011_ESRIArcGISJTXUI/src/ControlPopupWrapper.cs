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
	/// The popup is a borderless Form, so that a tooltip of the control (which hooks the control's form) shows.
	/// </summary>
	public class ControlPopupWrapper : IMessageFilter
	{
		private const int WM_NCLBUTTONDOWN = 0xA1, WM_LBUTTONDOWN = 0x201, WM_RBUTTONDOWN = 0x204;
		private readonly Form m_popup = new Form { FormBorderStyle = FormBorderStyle.None, ShowInTaskbar = false, StartPosition = FormStartPosition.Manual };
		private readonly Control m_control;

		public ControlPopupWrapper(Control control)
		{
			m_control = control;
			control.Dock = DockStyle.Fill;
			m_popup.ClientSize = control.Size;
			m_popup.Controls.Add(control);
			m_popup.Deactivate += (s, e) => m_popup.Close();
			m_popup.FormClosed += (s, e) => Application.RemoveMessageFilter(this);
			if (control is IJTXPopup)
				((IJTXPopup)control).ControlClosing += (s, e) => m_popup.Close();
		}

		/// <summary>Shows the popup under the control; once it closes, the control has the focus again.</summary>
		public void Show(Control nextTo)
		{
			m_popup.Location = nextTo.PointToScreen(new System.Drawing.Point(0, nextTo.Height));
			m_popup.FormClosed += (s, e) => nextTo.Focus();
			Application.AddMessageFilter(this);
			m_popup.Show(nextTo.FindForm());
			m_control.Focus();
		}

		/// <summary>
		/// A mouse button pressed on another form closes the popup, also with no window manager to deactivate it (its
		/// tooltip is no form).
		/// </summary>
		public bool PreFilterMessage(ref Message m)
		{
			if ((m.Msg == WM_LBUTTONDOWN || m.Msg == WM_RBUTTONDOWN || m.Msg == WM_NCLBUTTONDOWN) && Control.FromChildHandle(m.HWnd)?.TopLevelControl is Form form && form != m_popup)
				m_popup.Close();
			return false;
		}
	}
}
