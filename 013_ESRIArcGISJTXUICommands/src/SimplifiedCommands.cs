/*
 * Groups several small commands: a toggle for automatic current-step selection, an exit command,
 * an export of the selected jobs to an XML file, and a new-job command. The privilege-gated ones
 * read their privilege once in Attach and combine it with a job-view check in Enabled.
 */
using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI.Commands.Properties;

namespace ESRI.ArcGIS.JTXUI.Commands
{
  class AutoSelectStepCommand : BaseCommand, IJTXToolbarStateButton, IJTXToolbarButton, IJTXToolbarItem
  {
    public AutoSelectStepCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.AutoSelectStepCommand";
      m_strCaption = Resources.CaptionAutoSelectCurrentStep;
      m_strToolTip = Resources.TipAutoSelectCurrentStep;
    }

    public override void OnClick()
    {
      // Flips the shared cached setting; Checked reads the same setting, so the button state
      // follows it.
      ConfigurationCache.AutoSelectCurrentStep = !ConfigurationCache.AutoSelectCurrentStep;
    }

    public override bool Enabled
    {
      get
      {
        return true;
      }
    }

    public bool Checked
    {
      get
      {
        return ConfigurationCache.AutoSelectCurrentStep;
      }
    }
  }

  public class ExitCommand : BaseCommand
  {
    public ExitCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.ExitCommand";
      m_strCaption = Resources.CaptionExit;
      m_strToolTip = Resources.CaptionExit;
    }

    public override void OnClick()
    {
      // Delegates to the application's Shutdown method.
      m_pApplication.Shutdown();
    }
  }

  class ExportJobToFileCommand : BaseCommand
  {
    /// <summary>
    /// Export privilege cached in Attach; it stays false if the configuration cache was not
    /// initialized at that point.
    /// </summary>
    private bool m_bCanExportJobs;

    public ExportJobToFileCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.ExportJobToFileCommand";
      m_strCaption = Resources.CaptionExportJobToFile;
      m_strToolTip = Resources.TipExportJobToFile;
    }

    public override void Attach(object initData)
    {
      base.Attach(initData);

      if (ConfigurationCache.IsInitialized)
      {
        m_bCanExportJobs = ConfigurationCache.CurrentUserHasPrivilege(Constants.PRIV_EXPORT_JOBS);
      }
    }

    public override void OnClick()
    {
      SaveFileDialog dialog = new SaveFileDialog();
      dialog.RestoreDirectory = true;
      dialog.Filter = Resources.ExportFilter;

      // Nothing is read or written unless the user confirms a file name.
      if (dialog.ShowDialog() == DialogResult.OK)
      {
        List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;

        // Get the selected job ids and then get the jobset for those ids
        int[] jobids = new int[jobs.Count];
        for (int i = 0; i < jobs.Count; i++)
        {
          jobids[i] = jobs[i].ID;
        }
        if (m_pApplication == null)
          return;

        IJTXJobSet jobSet = m_pApplication.CurrentDatabase.JobManager.GetJobs(ref jobids);
        Form app = m_pApplication.Owner as Form;
        if (app != null)
          app.Cursor = Cursors.WaitCursor;
        // The wait cursor is restored to the default in finally, even if serializing or writing
        // fails.
        try
        {
          JTXXMLStreamWriterClass writer = new JTXXMLStreamWriterClass();
          writer.AddJTXObject("Jobs", jobSet);
          string sXML = writer.XML;
          // Overwrites any existing file with UTF-8 text; the using block closes the file before
          // the completion message appears.
          using (System.IO.TextWriter textWriter = new System.IO.StreamWriter(dialog.FileName, false, System.Text.Encoding.UTF8))
          {
            textWriter.Write(sXML);
          }
        }
        finally
        {
          if (app != null)
            app.Cursor = Cursors.Default;
        }
        MessageBox.Show(Resources.ExportCompleted, Resources.Export, MessageBoxButtons.OK, MessageBoxIcon.Information);
      }	
    }

    public override bool Enabled
    {
      get
      {
        if (m_pApplication.CurrentView is IJTXJobView && m_bCanExportJobs)
        {
          List<IJTXJob> jobs = ((IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel).SelectedJobs;
          // Any non-empty selection enables export; no stage or availability check is made.
          if (jobs != null && jobs.Count > 0)
            return true;
        }
        return false;
      }
    }
  }

  class NewJobSimpleCommand : BaseCommand
  {
    private bool m_bHasPrivilege;

    public NewJobSimpleCommand()
    {
      m_strName = "ESRI.ArcGIS.JTXUI.Commands.NewSimpleJobCommand";
      m_strCaption = Resources.CaptionNewJob;
      m_strToolTip = Resources.TipNewJob;
      SetIcon(Resources.cmd_create_job);
    }

    public override void Attach(object initData)
    {
      base.Attach(initData);
      m_bHasPrivilege = ConfigurationCache.HasPrivilege(Constants.PRIV_CREATE_JOB);
    }

    public override void OnClick()
    {
      // Unlike the child-job command, the form is opened without a parent job ID.
      frmCreateJobs frmCreateJob = new frmCreateJobs(m_pApplication);
      IWin32Window window = m_pApplication.Owner as IWin32Window;
      if (frmCreateJob.ShowDialog(window) == DialogResult.OK)
      {
        frmCreateJob.UpdateApplicationQuery();
      }
    }

    public override bool Enabled
    {
      get
      {
        // The create-job privilege cached in Attach plus a job view is all that is needed; no
        // selection is required.
        return m_bHasPrivilege && m_pApplication.CurrentView is IJTXJobView;
      }
    }
  }
}
