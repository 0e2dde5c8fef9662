/*
 * Command that commits the panel's edited workflow to the current job and then switches the panel
 * back to the select tool. It is shown only when the panel has an Application.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
    internal class CommitCommand : BaseWorkflowCommand
    {
        public CommitCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.CommitCommand";
            m_strCaption = Resources.CaptionCommitWorkflow;
            m_strToolTip = Resources.CaptionCommitWorkflow;
            SetIcon(Resources.WorkflowCommitBitmap);
        }

        public override void OnClick()
        {
            // An unassigned job is refused with a warning; nothing is committed and the current
            // tool is left unchanged.
            if (m_pWorkflowPanel.CurrentJob.AssignedType == jtxAssignmentType.jtxAssignmentTypeUnassigned)
            {
                MessageBox.Show(Resources.CannotCommit, "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
                return;
            }

            m_pWorkflowPanel.CommitWorkflow();
            // The tool reset comes after the commit, so whatever tool was active before the click
            // is dropped.
            m_pWorkflowPanel.CurrentWorkflowControlTool = subpanelWorkflow.jtxWorkflowTool.jtxWorkflowToolSelect;
        }

        public override bool Enabled
        {
            get
            {
                // This is the reverse of ClearCommand: job-type and workflow views disable commit
                // outright.
                if (m_pWorkflowPanel.CurrentJobType != null || m_pWorkflowPanel.CurrentWorkflow != null)
                    return false;

                return m_pWorkflowPanel.CurrentJob != null
                    && m_pWorkflowPanel.CanUpdate
                    && m_pWorkflowPanel.CanManageWorkflow
                    && m_pWorkflowPanel.CurrentWorkflowExecution != null
                    && !m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork;
            }
        }

        public override bool Visible
        {
            get
            {
                return m_pWorkflowPanel.Application != null;
            }
        }
    }
}
