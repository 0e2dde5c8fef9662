/*
 * Dialog that reads a held-on value, a dependent job ID and a depends-on value, checks them, and
 * adds a dependency between the two jobs through the job manager. NewDependency holds the result
 * and stays null until accepted.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// Makes a job wait for another: the job stays held at a step, stage or status until the other job reaches one.
	/// </summary>
	internal class promptCreateDependency : Form
	{
		private readonly IJTXDatabase m_ipDatabase;
		private readonly IJTXJob m_ipJob;
		private readonly ComboBox m_heldOnType, m_depOnType;
		private readonly TextBox m_heldOnValue, m_depJob, m_depOnValue;

		public promptCreateDependency(IJTXDatabase ipDatabase, IJTXJob ipJob)
		{
			m_ipDatabase = ipDatabase;
			m_ipJob = ipJob;
			DialogLayout.Begin(this, Properties.Resources.CreateJobDependency);
			m_heldOnType = DialogLayout.Row(this, Properties.Resources.DependenciesJobStatusCol, TypeCombo());
			m_heldOnValue = DialogLayout.Row(this, null, new TextBox());
			m_depJob = DialogLayout.Row(this, Properties.Resources.DependenciesDependJobCol, new TextBox());
			m_depOnType = DialogLayout.Row(this, Properties.Resources.DependenciesDepStatusCol, TypeCombo());
			m_depOnValue = DialogLayout.Row(this, null, new TextBox());
			DialogLayout.Buttons(this, Accept);
		}

		public IJTXJobDependency NewDependency { get; private set; }

		private static ComboBox TypeCombo()
		{
			ComboBox cbo = new ComboBox { DropDownStyle = ComboBoxStyle.DropDownList };
			cbo.Items.AddRange(new object[] { Properties.Resources.StepNodeText, Properties.Resources.StageNodeText, Properties.Resources.StatusNodeText });
			// Defaults to the third item; the selected index is later cast straight to
			// jtxDependencyType, so these items must stay in that enum's order.
			cbo.SelectedIndex = 2;
			return cbo;
		}

		private bool Accept()
		{
			int heldOn, depJob, depOn;
			// Input is refused when any field is not an integer, when the other job is this job,
			// or when it cannot be loaded; e.g. "12a" or this job's own ID fails.
			if (!int.TryParse(m_heldOnValue.Text, out heldOn) || !int.TryParse(m_depJob.Text, out depJob) || !int.TryParse(m_depOnValue.Text, out depOn)
				|| depJob == m_ipJob.ID || JobUtilities.LoadJob(m_ipDatabase, depJob) == null)
			{
				MessageBox.Show(this, Properties.Resources.InvalidInput, Properties.Resources.InputError);
				return false;
			}
			// The held-on type and value apply to this job, and the depends-on type and value to
			// the other job.
			NewDependency = ((IJTXJobDependencies)m_ipDatabase.JobManager).AddDependency(m_ipJob.ID, (jtxDependencyType)m_heldOnType.SelectedIndex, heldOn,
				depJob, (jtxDependencyType)m_depOnType.SelectedIndex, depOn);
			return true;
		}
	}
}
