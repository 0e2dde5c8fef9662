using System;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Executes a query that lists the dependencies of the currently selected job.
	/// </summary>
	internal class FindDependentJobs : BaseCommand
	{
		#region Data Members
		private IJTXJobViewPanel m_ipJobViewPanel;
		#endregion

		#region Constructor
		public FindDependentJobs()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.FindDependentJobs";
			m_strCaption = Properties.Resources.CaptionFindDepJobs;
			m_strToolTip = Properties.Resources.CaptionFindDepJobs;
			m_bEnabled = false;

			SetIcon(Properties.Resources.cmd_find_related_jobs);
		}
		#endregion

		#region Overridden Methods
		public override void OnClick()
		{
			// Relies on Enabled having cached the panel and confirmed exactly one selection.
			string strJobID = m_ipJobViewPanel.SelectedJobs[0].ID.ToString();

			IJTXQuery ipQuery = m_pApplication.CurrentDatabase.CreateQuery();
			// Unlike ShowChildJobsCommand, these table names are not passed through
			// QualifyDatasetName.
			ipQuery.Tables = Constants.JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE + "," + Constants.JTX_TABLE_JTX_JOBS_TABLE;
			ipQuery.FieldNames = string.Format("{0}.{1},", Constants.JTX_TABLE_JTX_JOBS_TABLE, Constants.FIELD_JOBID) +
				string.Format("{0}.{1},", Constants.JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE, Constants.FIELD_JOBID) +
				string.Format("{0}.{1}", Constants.JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE, Constants.FIELD_JTX_DEP_JOB_ID);
			ipQuery.FieldDescriptions = Properties.Resources.FieldDescriptionsDependentJobs;

			//join the jobs to their dependencies, in either direction, for the selected job.
			ipQuery.WhereClause = string.Format("{0}.{1}={2}.{1} AND ( ", Constants.JTX_TABLE_JTX_JOBS_TABLE, Constants.FIELD_JOBID, Constants.JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE) +
				string.Format("{0}.{1}={2} OR ", Constants.JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE, Constants.FIELD_JOBID, strJobID) +
				string.Format("{0}.{1}={2} )", Constants.JTX_TABLE_JTX_JOB_DEPENDENCY_TABLE, Constants.FIELD_JTX_DEP_JOB_ID, strJobID);

			IJTXQueryResults ipJobResults = new JTXQueryResults(m_pApplication);
			try
			{
				// Failures surface as one generic invalid-query exception.
				ipJobResults.XML = ipQuery.EvaluateXML();
			}
			catch(Exception)
			{
				throw new Exception(Properties.Resources.InvalidQuery);
			}

			m_ipJobViewPanel.SetJobResults(ipJobResults);
			m_pApplication.StatusMessage = string.Format(Properties.Resources.NumJobsFound, ipJobResults.JobIDs.Count);
		}

		public override bool Enabled
		{
			get
			{
				// The panel is cached and refreshed whenever the current view's panel changes.
				// If a job view's panel is not a job view panel, the next line throws.
				if (!ReferenceEquals(m_ipJobViewPanel, m_pApplication.CurrentView.ViewPanel))
				{
					m_ipJobViewPanel = m_pApplication.CurrentView.ViewPanel as IJTXJobViewPanel;
				}

				return m_pApplication.CurrentView is IJTXJobView && m_ipJobViewPanel.SelectedJobs.Count == 1;
			}
		}
		#endregion
	}
}
