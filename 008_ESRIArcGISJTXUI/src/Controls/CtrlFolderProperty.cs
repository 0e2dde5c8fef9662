using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Controls
{
	/// <summary>
	/// A folder path property: the file property editor, browsing for a folder.
	/// </summary>
	internal class CtrlFolderProperty : CtrlFileProperty
	{
		protected override void cmdBrowse_Click(object sender, EventArgs e)
		{
			using (FolderBrowserDialog dlg = new FolderBrowserDialog())
				if (dlg.ShowDialog() == DialogResult.OK)
					txtBoxValue.Text = dlg.SelectedPath;
		}
	}

	/// <summary>
	/// A path to a geographic dataset: the file property editor.
	/// </summary>
	internal class CtrlGxFileProperty : CtrlFileProperty
	{
	}

	/// <summary>
	/// Stands in place of a property whose value could not be shown.
	/// </summary>
	internal class CtrlInvalidProperty : UserControl
	{
		private readonly Label m_label = new Label { Dock = DockStyle.Fill, ForeColor = System.Drawing.Color.Red };

		public CtrlInvalidProperty()
		{
			Controls.Add(m_label);
			Size = new System.Drawing.Size(350, 24);
		}

		public string Label
		{
			set { m_label.Text = value + ": " + Properties.Resources.InvalidEntry; }
		}
	}
}
