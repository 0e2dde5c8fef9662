/*
 * Command that routes a click to the panel's percent-complete change for the selected step.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
    internal class ChangeStepPercentageCommand : BaseWorkflowCommand
    {
        public ChangeStepPercentageCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.ChangeStepPercentage";
            m_strCaption = Resources.CaptionChangeStepPercentage;
            m_strToolTip = Resources.CaptionChangeStepPercentage;
            SetIcon(Resources.PercentComplete16);
        }

        public override void OnClick()
        {
            m_pWorkflowPanel.ChangeSelectedStepPercentComplete();
        }

        public override bool Enabled
        {
            get
            {
                // Enabled only when a job is loaded, the job is not closed, and its UnavailableBy
                // is null or empty. The selection count is never checked here, unlike
                // AssignCommand.
                return m_pWorkflowPanel.CurrentJob != null
                    && m_pWorkflowPanel.CurrentJob.Stage != jtxJobStage.jtxJobStageClosed
                    && string.IsNullOrEmpty(((IJTXJob5)m_pWorkflowPanel.CurrentJob).UnavailableBy);
            }
        }
    }
}
