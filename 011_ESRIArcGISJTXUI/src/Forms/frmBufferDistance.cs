using System.Collections.Generic;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Asks how far to buffer a point or line into an area of interest, or to keep it as a point.
	/// </summary>
	internal class frmBufferDistance : Form
	{
		private readonly NumericUpDown m_distance;
		private readonly ComboBox m_units;
		private readonly CheckBox m_point;

		public frmBufferDistance()
		{
			DialogLayout.Begin(this, Properties.Resources.BufferDistance);
			m_distance = DialogLayout.Row(this, Properties.Resources.BufferDistance, new NumericUpDown { DecimalPlaces = 2, Maximum = 1000000 });
			m_units = DialogLayout.Row(this, Properties.Resources.Units, new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList });
			m_point = DialogLayout.Row(this, null, new CheckBox { Text = Properties.Resources.KeepAsPoint });
			m_point.CheckedChanged += (s, e) => m_distance.Enabled = m_units.Enabled = !m_point.Checked;
			DialogLayout.Buttons(this, null);
		}

		public List<string> Units
		{
			set
			{
				m_units.Items.Clear();
				m_units.Items.AddRange(value.ToArray());
			}
		}

		public void selectUnit(string unitText)
		{
			m_units.SelectedItem = unitText;
		}

		/// <summary>
		/// Lines cannot be kept as points.
		/// </summary>
		public void DisablePoint()
		{
			m_point.Checked = false;
			m_point.Enabled = false;
		}

		public double BufferDistance => (double)m_distance.Value;

		public bool IsChecked => m_point.Checked;

		public string SelectedUnit => m_units.SelectedItem as string;
	}
}
