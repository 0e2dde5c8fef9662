using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// The job panels that can be shown on their own in a dialog.
	/// </summary>
	public enum jtxJobPanelType { extPropPanel }

	/// <summary>
	/// Shows one job panel in a dialog for a job; OK saves the panel.
	/// </summary>
	public class frmShowSubpanel : Form
	{
		protected IJTXJobPanel m_pPanel;

		public frmShowSubpanel(jtxJobPanelType ePanelType)
		{
			m_pPanel = new subpanelExProperties();
			Control panel = (Control)m_pPanel;
			panel.Dock = DockStyle.Fill;
			Text = m_pPanel.Title;
			ClientSize = new System.Drawing.Size(480, 400);
			StartPosition = FormStartPosition.CenterParent;
			Panel buttons = new Panel { Dock = DockStyle.Bottom, Size = new System.Drawing.Size(ClientSize.Width, 36) };
			Button ok = new Button { Text = Properties.Resources.OK, Anchor = AnchorStyles.Right | AnchorStyles.Top, Location = new System.Drawing.Point(310, 6) };
			Button cancel = new Button { Text = Properties.Resources.Cancel, Anchor = AnchorStyles.Right | AnchorStyles.Top, Location = new System.Drawing.Point(395, 6), DialogResult = DialogResult.Cancel };
			ok.Click += cmdOK_Click;
			buttons.Controls.Add(ok);
			buttons.Controls.Add(cancel);
			Controls.Add(panel);
			Controls.Add(buttons);
			CancelButton = cancel;
		}

		public void Attach(IJTXApplication ipApplication)
		{
			m_pPanel.Attach(ipApplication);
		}

		public DialogResult ShowDialog(IJTXJob ipJob)
		{
			m_pPanel.SetJob(ipJob);
			return ShowDialog();
		}

		protected virtual void cmdOK_Click(object sender, EventArgs e)
		{
			m_pPanel.Save();
			DialogResult = DialogResult.OK;
		}
	}
}
