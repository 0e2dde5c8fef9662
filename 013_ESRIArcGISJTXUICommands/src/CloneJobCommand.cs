/*
 * Clones the one job selected in the job view through the clone dialog. It then replaces the job
 * list with a query for the new jobs and reports how many were created. Attach caches the
 * create-job privilege, and Enabled combines that flag with a single-selection check, so OnClick
 * normally runs with exactly one selected job.
 */
using System;
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.QueryBuilder;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  class CloneJobCommand : BaseCommand
  {
    /// <summary>
    /// Create-job privilege, read once in Attach; Enabled reads only this cached value.
    /// </summary>
    private bool m_bHasPrivilege;
    
    public CloneJobCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.CloneJobCommand";
      m_strCaption = Resources.CaptionCloneJob;
      m_strToolTip = Resources.TipCloneJob;
      SetIcon(Resources.cmd_clone_job);
    }

    public override void Attach(object initData)
    {
      base.Attach(initData);
      m_bHasPrivilege = ConfigurationCache.HasPrivilege(Constants.PRIV_CREATE_JOB);
    }

    public override void OnClick()
    {
      // Repeats the single-selection check that Enabled makes, so nothing happens if the selection
      // is zero or several jobs by the time of the click.
      if (((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs.Count == 1)
      {
        IJTXJob job = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs[0];
        if (job != null)
        {
          frmCloneJobs frmClone = new frmCloneJobs(m_pApplication.CurrentDatabase, job);
          if (frmClone.ShowDialog() == DialogResult.OK)
          {
            IJTXJobSet jobSet = frmClone.JobSet;
            if (jobSet != null && jobSet.Count > 0)
            {
              // Builds a comma-separated ID list with no trailing comma: clones with IDs 12, 15
              // and 20 give "12,15,20", which becomes the clause JOB_ID in (12,15,20).
              string jobIDs = "";
              for (int i = 0; i < jobSet.Count; i++)
              {
                jobIDs += jobSet[i].ID;
                if (i != jobSet.Count - 1)
                  jobIDs += ",";
              }

              //update the table view with the cloned jobs
              IJTXQuery query = m_pApplication.CurrentDatabase.CreateQuery();
              query.WhereClause = "JOB_ID in (" + jobIDs + ")";
              query.FieldNames = "JOB_ID, JOB_ID, JOB_NAME, ASSIGNED_TO, START_DATE, DUE_DATE, DESCRIPTION";
              query.FieldDescriptions = Resources.FieldDescriptions;
              query.Tables = m_pApplication.CurrentDatabase.QualifyDatasetName("JTX_JOBS");
              IJTXQueryResults jobQueryResults = new JTXQueryResults(m_pApplication);          
              try
              {
                jobQueryResults.XML = query.EvaluateXML();
              }
              catch (Exception)
              {
                // Any evaluation failure reaches the caller as a new exception carrying the
                // InvalidQuery resource text instead of the original one.
                throw new Exception(Resources.InvalidQuery);
              }

              if (m_pApplication.CurrentView.ViewPanel is IJTXJobViewPanel)
              {
                ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SetJobResults(jobQueryResults);
                List<int> jobIds = jobQueryResults.JobIDs;
                // Counts the IDs that came back from the query, not the job set: one ID is named
                // in the message, otherwise only the count is shown.
                if (jobIds.Count == 1)
                  m_pApplication.StatusMessage = string.Format(Resources.JobCreated, jobIds[0].ToString());
                else
                  m_pApplication.StatusMessage = string.Format(Resources.NumJobsCreated, jobIds.Count.ToString());
              }
            }
          }
        }
      }
    }

    public override bool Enabled
    {
      get
      {
        if (m_bHasPrivilege && m_pApplication.CurrentView is IJTXJobView)
        {
          List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
          if (jobs != null && jobs.Count == 1)
            return true;
        }
        return false;
      }

    }
  }
}
