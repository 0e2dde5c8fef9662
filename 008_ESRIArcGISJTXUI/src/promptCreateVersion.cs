/*
 * Dialog asking for a new version name; the getter trims, so "  edits " comes back as "edits",
 * while the setter stores text unchanged.
 */
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Asks for the name of a new version.
	/// </summary>
	internal class promptCreateVersion : Form
	{
		private readonly TextBox m_name;

		public promptCreateVersion()
		{
			DialogLayout.Begin(this, Properties.Resources.New);
			m_name = DialogLayout.Row(this, Properties.Resources.ManageVersionsNameCol, new TextBox());
			DialogLayout.Buttons(this, () => m_name.Text.Trim().Length > 0);
		}

		public string VersionName
		{
			get { return m_name.Text.Trim(); }
			set { m_name.Text = value; }
		}
	}
}
