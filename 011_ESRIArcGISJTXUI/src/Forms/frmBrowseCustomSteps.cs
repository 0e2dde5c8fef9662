using System;
using System.Windows.Forms;

namespace ESRI.ArcGIS.JTXUI.Forms
{
	/// <summary>
	/// Asks for the ProgID of a custom step class; its CLSID is read from the registered class.
	/// </summary>
	internal class frmBrowseCustomSteps : Form
	{
		private readonly TextBox m_progID;

		public frmBrowseCustomSteps()
		{
			DialogLayout.Begin(this, Properties.Resources.StepTypeExecCLSID);
			m_progID = DialogLayout.Row(this, "ProgID", new TextBox());
			DialogLayout.Buttons(this, Accept);
		}

		public string ProgID => m_progID.Text.Trim();

		public string CLSID { get; private set; } = "";

		private bool Accept()
		{
			Type t = Type.GetTypeFromProgID(ProgID);
			if (t == null)
			{
				MessageBox.Show(this, Properties.Resources.InvalidEntry, Properties.Resources.InputError);
				return false;
			}
			CLSID = t.GUID.ToString("B").ToUpperInvariant();
			return true;
		}
	}
}
