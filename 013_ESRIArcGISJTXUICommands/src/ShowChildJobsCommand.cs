/*
 * Replaces the job view's results with the child jobs of the one selected job. OnClick reads the
 * child IDs from the job and builds a JOB_ID IN (...) where clause. It runs a query on the
 * qualified jobs table and loads the XML result into the job view panel, with the count in the
 * status bar. Enabled allows the click only in a job view with exactly one job selected, and
 * OnClick checks the selection again.
 */
using System;
using System.Windows.Forms;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI.Commands
{
	/// <summary>
	/// Executes a query that lists the job details of all child jobs of the currently selected job.
	/// </summary>
	internal class ShowChildJobsCommand : BaseCommand
	{
		public ShowChildJobsCommand()
		{
			m_strName = "ESRI.ArcGIS.JTXUI.Commands.ShowChildJobsCommand";
			m_strCaption = Properties.Resources.CaptionShowChildJobs;
			m_strToolTip = Properties.Resources.CaptionShowChildJobs;

            SetIcon(Properties.Resources.ParentChildJobs16);
        }

		public override void OnClick()
		{
			System.Collections.Generic.List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;

			// Does nothing unless exactly one job is selected and that job is not null.
			if (jobs == null || jobs.Count != 1)
				return;
			IJTXJob pJob = jobs[0];

			if (pJob == null)
				return;

			int[] ids = pJob.ChildJobs; 

			// With no children, the user is told so and no query runs, which also avoids building
			// an empty IN () list.
			if(ids.Length == 0)
			{
				MessageBox.Show(Properties.Resources.NoChildJobs);
				return;
			}

			string strChildJobs = String.Format(Properties.Resources.ChildJobs, pJob.Name);

			// list the child job IDs
			string strWhereClause = Constants.FIELD_JOBID + " IN (";
			// Example: child IDs 12, 15 and 20 give the clause "JOB_ID IN (12, 15, 20)", with the
			// field constant at the front.
			for (int i = 0; i < ids.Length; i++)
			{
				if(i > 0)
					strWhereClause += ", ";
				strWhereClause += ids.GetValue(i).ToString();
			}
			strWhereClause += ")";

			//construct a query clause that simulates jobxml.
			IJTXQuery ipQuery = m_pApplication.CurrentDatabase.CreateQuery();
			// JOB_ID is listed twice. This list is set together with the FieldDescriptions
			// resource on the next line, so keep the two in step when columns change.
			ipQuery.FieldNames = "JOB_ID, JOB_ID, JOB_NAME, ASSIGNED_TO, START_DATE, DUE_DATE, DESCRIPTION";
			ipQuery.FieldDescriptions = Properties.Resources.FieldDescriptions;
			// The jobs table name is qualified for the current database before it is used as the
			// query's table.
			ipQuery.Tables = m_pApplication.CurrentDatabase.QualifyDatasetName(Constants.JTX_JOBS_TABLE);

			ipQuery.WhereClause = strWhereClause;
			IJTXQueryResults ipJobResults = new JTXQueryResults(m_pApplication);
			try
			{
				ipJobResults.XML = ipQuery.EvaluateXML();
			}
			catch(Exception)
			{
				// Any query failure is rethrown as the generic invalid-query exception, and the
				// original exception is not kept.
				throw new Exception(Properties.Resources.InvalidQuery);
			}

			if(m_pApplication.CurrentView.ViewPanel is IJTXJobViewPanel)
			{
				IJTXJobViewPanel viewPanel = (IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel;
				viewPanel.SetJobResults(ipJobResults);

                System.Collections.Generic.List<int> jobIDs = ipJobResults.JobIDs;
				m_pApplication.StatusMessage = string.Format(Properties.Resources.NumJobsFound, jobIDs.Count);
			}

		}
		public override bool Enabled
		{
			get
			{
				if (m_pApplication.CurrentView is IJTXJobView)
				{

					System.Collections.Generic.List<IJTXJob> slctJobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;

					if (slctJobs != null && slctJobs.Count == 1)
					{
						return true;
					}

				}
				return false;

			}
		}
	}
	}
