/*
 * Command that passes the single selected step to the panel's assignment action. It is gated by
 * the user's step-assignment privileges and by the state of the current job.
 */
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
    internal class AssignCommand : BaseWorkflowCommand
    {
        private bool m_bCanAssign;

        public AssignCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.AssignCommand";
            m_strCaption = Resources.CaptionAssignStep;
            m_strToolTip = Resources.CaptionAssignStep;
            SetIcon(Resources.ChangeAssignment16);

            // The privilege check runs once, at construction, so this instance does not see
            // privileges that change later.
            var privileges = ConfigurationCache.GetPrivileges();
            m_bCanAssign = privileges.Contains(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_INDIVIDUAL_STEP_ASSIGN)
                || privileges.Contains(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_GROUP_STEP_ASSIGN)
                || privileges.Contains(ESRI.ArcGIS.JTX.CommonUtilities.Constants.PRIV_ASSIGN_ANY_STEP);
        }

        public override void OnClick()
        {
            m_pWorkflowPanel.AssignSelectedStepToUser();
        }

        public override bool Enabled
        {
            get
            {
                // When a job type or a workflow is loaded, the command is enabled outright, before
                // the privilege, job and selection checks below run.
                if (m_pWorkflowPanel.CurrentJobType != null || m_pWorkflowPanel.CurrentWorkflow != null)
                    return true;

                if (!m_bCanAssign || m_pWorkflowPanel.CurrentJob == null)
                    return false;

                // A closed job, or one whose UnavailableBy is non-empty, disables assignment.
                if (m_pWorkflowPanel.CurrentJob.Stage == jtxJobStage.jtxJobStageClosed
                    || !string.IsNullOrEmpty(((IJTXJob5)m_pWorkflowPanel.CurrentJob).UnavailableBy))
                    return false;

                return m_pWorkflowPanel.SelectedNodeCount == 1;
            }
        }
    }
}
