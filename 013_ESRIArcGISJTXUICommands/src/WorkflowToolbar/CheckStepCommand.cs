using System.Collections.Generic;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Commands.Properties;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXWorkflowPanel;

namespace ESRI.ArcGIS.JTXUI.Commands.WorkflowToolbar
{
    //This class implements a command to check off the current step
    internal class CheckStepCommand : BaseCommand
    {
        /// <summary>
        /// Stays null until Enabled finds the workflow subpanel in the current job view; OnClick
        /// relies on Enabled having run and returned true first.
        /// </summary>
        private subpanelWorkflow m_subPanelWorkflow;
        public CheckStepCommand()
        {
            m_strName = typeof(CheckStepCommand).FullName;
            m_strCaption = Resources.CaptionCheckOffCurrentStep;
            m_strToolTip = Resources.CaptionCheckOffCurrentStep;
            SetIcon(Resources.MarkAsComplete16);
        }

        //Call the method to check off the step
        public override void OnClick()
        {
            m_subPanelWorkflow.CheckCurrentStep();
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
            // Disabled or no current step falls back to the general label; Enabled is read here,
            // so building the caption can also locate the subpanel.
            if (names == null || names.Count == 0 || !Enabled) return Resources.Complete;
            // With several current steps there is no single name to show.
            if (names.Count > 1) return Resources.Multiple;
            return Resources.Complete2 + names[0] + Resources.Elipse;
        }
        
        //Determines if the command is enabled
        public override bool Enabled
        {
            get
            {
                //Get the workflow panel
                if (m_subPanelWorkflow == null)
                {
                    // The subpanel is only looked up here, and this pass always reports disabled,
                    // so the button turns on at the next refresh. If several job panels are
                    // subpanelWorkflow, the last one found is kept.
                    if (m_pApplication.CurrentView?.ViewPanel is IJTXJobViewPanel panel)
                        for (var i = 0; i < panel.JobPanels.Count; i++)
                            if (panel.JobPanels[i] is subpanelWorkflow subpanelWorkflow)
                                m_subPanelWorkflow = subpanelWorkflow;
                }
                else
                {
                    // Once the subpanel is cached, any view that is not a job view disables the
                    // command.
                    if (!(m_pApplication.CurrentView is IJTXJobView))
                        return false;
                    var viewPanel = (IJTXJobViewPanel)m_pApplication.CurrentView.ViewPanel;
                    if (viewPanel != null)
                    {
                        //Only enable when one job selected
                        var selectedJobs = viewPanel.SelectedJobs;
                        // Zero or several selected jobs leave no single current workflow to act
                        // on. A null view panel skips this check and only the subpanel's own state
                        // decides.
                        if (selectedJobs == null || selectedJobs.Count != 1)
                            return false;
                    }
                    //Enabled if the workflow panel supports check off
                    return m_subPanelWorkflow.CanUpdate && m_subPanelWorkflow.CanCheckCurrentStep;
                }

                return false;
            }
        }
    }
}
