using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXWorkflowPanel;

namespace ESRI.ArcGIS.JTXUI.Commands.WorkflowToolbar
{
    //This class implements a command to run or auto run the current step
    internal class RunStepCommand : BaseCommand
    {
        /// <summary>
        /// Stays null until Enabled finds the workflow subpanel; OnClick assumes Enabled has
        /// already returned true.
        /// </summary>
        private subpanelWorkflow m_subPanelWorkflow;
        public RunStepCommand()
        {
            m_strName = typeof(RunStepCommand).FullName;
            m_strCaption = Resources.CaptionRunCurrentStep;
            m_strToolTip = Resources.CaptionRunCurrentStep;
            SetIcon(Resources.ExecuteStep16);
        }

        //Call the method to run or auto run the step
        public override void OnClick()
        {
            // Auto run takes priority; a manual run is used only when the step cannot auto run.
            if (m_subPanelWorkflow.CanAutoRunCurrentStep)
                m_subPanelWorkflow.AutoRunCurrentStep();
            else
                m_subPanelWorkflow.RunCurrentStep();
        }

        public override void Attach(object initData)
        {
            base.Attach(initData);
        }

        //Returns the caption based on the state
        public override string Caption => m_subPanelWorkflow == null
            ? m_strCaption
            : GetCaptionFromNames(m_subPanelWorkflow.GetCurrentStepNames());

        //Returns the caption based on the state
        private string GetCaptionFromNames(List<string> names)
        {
            // Falls back to the general label when disabled or when there is no current step;
            // reading Enabled here can also cache the subpanel.
            if (names == null || names.Count == 0 || !Enabled) return Resources.Run;
            if (names.Count > 1) return Resources.Multiple;
            return Resources.Run2 + names[0] + Resources.Elipse;
        }

        //Determines if the command is enabled
        public override bool Enabled
        {
            get
            {
                // Lookup happens only on the first pass, which always returns false, so enabling
                // takes effect at the following refresh. The last matching job panel wins if there
                // are several.
                if (m_subPanelWorkflow == null)
                {
                    //Get the workflow subpanel if needed
                    if (m_pApplication.CurrentView?.ViewPanel is IJTXJobViewPanel panel)
                        for (var i = 0; i < panel.JobPanels.Count; i++)
                            if (panel.JobPanels[i] is subpanelWorkflow subpanelWorkflow)
                                m_subPanelWorkflow = subpanelWorkflow;
                }
                else
                {
                    //Must be a JTXJobView
                    if (!(m_pApplication.CurrentView is IJTXJobView))
                        return false;
                    var viewPanel = (IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel;
                    if (viewPanel != null)
                    {
                        //If jobs are being viewed then only allow when one job is selected.
                        var selectedJobs = viewPanel.SelectedJobs;
                        // A null view panel skips the selection check entirely.
                        if (selectedJobs == null || selectedJobs.Count != 1)
                            return false;
                    }
                    //Must have a job with a current step and the subpanel must support manually running a step.
                    return m_subPanelWorkflow.CanUpdate &&
                           (m_subPanelWorkflow.CanRunCurrentStep || m_subPanelWorkflow.CanAutoRunCurrentStep);
                }

                return false;
            }
        }
    }
}
