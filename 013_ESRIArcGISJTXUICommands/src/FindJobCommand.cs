/*
 * Opens the find-job form and, if it returns a where clause, runs that clause against the jobs
 * table and shows the matches in the job view. The same query is also handed to the contents panel
 * as a search, so it is kept alongside the other job queries there.
 */
using System;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using ESRI.ArcGIS.JTXUI.QueryBuilder;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  class FindJobCommand : BaseCommand
  {
    public FindJobCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.FindJobCommand";
      m_strCaption = Resources.CaptionFindJobs;
      m_strToolTip = Resources.TipFindJobs;
      SetIcon(Resources.cmd_find_job);
    }

    public override void OnClick()
    {
      FindJobForm frmQueryDefDM = new FindJobForm(m_pApplication.CurrentDatabase);
      frmQueryDefDM.ShowDialog();
      // A null or empty clause leaves the current results and the contents panel untouched.
      if (frmQueryDefDM.WhereClause != "" && frmQueryDefDM.WhereClause != null)
      {
        IJTXQuery query = m_pApplication.CurrentDatabase.CreateQuery();
        query.FieldNames = "JOB_ID, JOB_ID, JOB_NAME, ASSIGNED_TO, START_DATE, DUE_DATE, DESCRIPTION";
        query.FieldDescriptions = Resources.FieldDescriptions;
        query.Tables = m_pApplication.CurrentDatabase.QualifyDatasetName(Constants.JTX_JOBS_TABLE);
        query.WhereClause = frmQueryDefDM.WhereClause;
        IJTXQueryResults jobQueryResults = new JTXQueryResults(m_pApplication);
        try
        {
          jobQueryResults.XML = query.EvaluateXML();
        }
        catch (Exception)
        {
          // Evaluation errors reach the caller as a new exception with the InvalidQuery resource
          // text, not the original exception.
          throw new Exception(Resources.InvalidQuery);
        }
        if (m_pApplication.CurrentView.ViewPanel is IJTXJobViewPanel)
        {
          ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SetJobResults(jobQueryResults);
          m_pApplication.StatusMessage = string.Format(Resources.NumJobsFound, jobQueryResults.JobIDs.Count);
          IJTXJobContentsPanel contentsPanel = m_pApplication.CurrentView.ContentsPanel as IJTXJobContentsPanel;
          if (contentsPanel != null)
          {
            // Done only when the contents panel is a job contents panel; the query is wrapped in
            // TempJobQuery and added with an empty second argument.
            contentsPanel.AddSearchQuery(new TempJobQuery(query), "");
          }
        }
      }
    }

    public override bool Enabled
    {
      get
      {
        return m_pApplication.CurrentView is IJTXJobView;
      }
    }
  }
}
