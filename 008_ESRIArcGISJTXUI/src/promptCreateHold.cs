/*
 * Two small dialogs for job holds: one adds a hold of a chosen type with a comment to a job, the
 * other shows an existing hold read-only.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Puts a job on hold: the hold type and a comment.
	/// </summary>
	internal class promptCreateHold : Form
	{
		private readonly ComboBox m_type;
		private readonly TextBox m_comment;
		private readonly IJTXJob m_ipJob;

		public promptCreateHold(IJTXDatabase ipDatabase, IJTXJob ipJob)
		{
			m_ipJob = ipJob;
			DialogLayout.Begin(this, Properties.Resources.CreateHold);
			m_type = DialogLayout.Row(this, Properties.Resources.HoldsTypeCol, new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList });
			IJTXHoldTypeSet ipTypes = ipDatabase.ConfigurationManager.HoldTypes;
			for (int i = 0; i < ipTypes.Count; i++)
				m_type.Items.Add(new DisplayItem<IJTXHoldType>(ipTypes[i].Name, ipTypes[i]));
			// The first hold type is preselected; with no types configured the list stays empty
			// and Accept refuses.
			if (m_type.Items.Count > 0)
				m_type.SelectedIndex = 0;
			m_comment = DialogLayout.Row(this, Properties.Resources.HoldsCommentCol, new TextBox { Multiline = true }, 60);
			DialogLayout.Buttons(this, Accept);
		}

		public IJTXJobHold JobHold { get; private set; }

		private bool Accept()
		{
			// Without a selected type no hold is added and false is returned.
			if (m_type.SelectedItem == null)
				return false;
			// The job is cast to IJTXJobHolds to add the hold, and the new hold is kept in JobHold
			// for the caller.
			JobHold = ((IJTXJobHolds)m_ipJob).AddHold(((DisplayItem<IJTXHoldType>)m_type.SelectedItem).Value, m_comment.Text);
			return true;
		}
	}

	/// <summary>
	/// Shows a hold: its type, date, comment and who released it.
	/// </summary>
	internal class promptViewJobHold : Form
	{
		public promptViewJobHold(IJTXJobHold ipHold)
		{
			DialogLayout.Begin(this, Properties.Resources.ViewHold);
			// A hold without a type shows an empty box.
			DialogLayout.Row(this, Properties.Resources.HoldsTypeCol, new TextBox { ReadOnly = true, Text = ipHold.Type?.Name });
			// The stored hold date is converted to local time before display.
			DialogLayout.Row(this, Properties.Resources.HoldsHoldDateCol, new TextBox { ReadOnly = true, Text = ipHold.HoldDate.ToLocalTime().ToString() });
			DialogLayout.Row(this, Properties.Resources.HoldsCommentCol, new TextBox { ReadOnly = true, Multiline = true, Text = ipHold.HoldComments }, 60);
			DialogLayout.Row(this, Properties.Resources.HoldsReleasedByCol, new TextBox { ReadOnly = true, Text = ipHold.ReleasedBy });
			DialogLayout.Buttons(this, null);
		}
	}
}
