/*
 * Command that asks the workflow panel to left-align its selected steps.
 */
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
    internal class AlignLeftCommand : BaseWorkflowCommand
    {
        public AlignLeftCommand()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.AlignLeftCommand";
            m_strCaption = Resources.CaptionAlignLeft;
            m_strToolTip = Resources.CaptionAlignLeft;
            SetIcon(Resources.AlignLeftBitmap);
        }

        public override void OnClick()
        {
            m_pWorkflowPanel.AlignSelectedSteps(subpanelWorkflow.jtxWorkflowAlignment.jtxWorkflowAlignLeft);
        }

        public override bool Enabled
        {
            get
            {
                // Requires an updatable panel and at least two selected nodes, so a count of 1
                // disables it. The workflow execution must also be either absent or have its
                // readyToWork flag set to false.
                return m_pWorkflowPanel.CanUpdate
                    && m_pWorkflowPanel.SelectedNodeCount > 1
                    && (m_pWorkflowPanel.CurrentWorkflowExecution == null || !m_pWorkflowPanel.CurrentWorkflowExecution.readyToWork);
            }
        }
    }
}
