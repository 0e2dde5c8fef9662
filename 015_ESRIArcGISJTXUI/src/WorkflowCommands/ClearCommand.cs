/*
 * Command that clears the workflow shown in the panel.
 */
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
    internal class ClearCommand : BaseWorkflowCommand
    {
        public ClearCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.ClearCommand";
            m_strCaption = Resources.CaptionClearWorkflow;
            m_strToolTip = Resources.CaptionClearWorkflow;
            SetIcon(Resources.Clear_Selected_Features);
        }

        public override void OnClick()
        {
            m_pWorkflowPanel.ClearWorkflow();
        }

        public override bool Enabled
        {
            get
            {
                // Job-type and workflow views can always be cleared; this branch returns before
                // any job checks run.
                if (m_pWorkflowPanel.CurrentJobType != null || m_pWorkflowPanel.CurrentWorkflow != null)
                    return true;

                // For a job, clearing requires update and manage rights plus a workflow execution
                // that exists and is not readyToWork. A null execution therefore disables it,
                // unlike AlignLeftCommand.
                return m_pWorkflowPanel.CurrentJob != null
                    && m_pWorkflowPanel.CanUpdate
                    && m_pWorkflowPanel.CanManageWorkflow
                    && m_pWorkflowPanel.CurrentWorkflowExecution != null
                    && !m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork;
            }
        }
    }
}
