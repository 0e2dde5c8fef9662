using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Asks for the ID of a job's new parent job; the job itself cannot be its parent.
	/// </summary>
	internal class promptSelectParentJob : Form
	{
		private readonly TextBox m_id;
		private readonly IJTXDatabase m_ipDatabase;
		private readonly IJTXJob m_ipJob;

		public promptSelectParentJob(IJTXDatabase ipDatabase, IJTXJob ipJob)
		{
			m_ipDatabase = ipDatabase;
			m_ipJob = ipJob;
			DialogLayout.Begin(this, Properties.Resources.SelectJob);
			m_id = DialogLayout.Row(this, Properties.Resources.FieldDescriptionChooseJob, new TextBox());
			DialogLayout.Buttons(this, Accept);
		}

		public string ParentJobID => m_id.Text.Trim();

		private bool Accept()
		{
			int id;
			if (!int.TryParse(ParentJobID, out id) || id == m_ipJob.ID || JobUtilities.LoadJob(m_ipDatabase, id) == null)
			{
				MessageBox.Show(this, Properties.Resources.InvalidParentJobID, Properties.Resources.InputError);
				return false;
			}
			return true;
		}
	}
}
