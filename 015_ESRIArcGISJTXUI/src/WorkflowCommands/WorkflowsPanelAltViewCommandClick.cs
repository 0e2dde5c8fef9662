/*
 * Command that opens the alternate workflow panel window on each click, building a fresh
 * WorkflowPanelAltView and form every time.
 */
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands 
{
    internal class WorkflowsPanelAltViewCommandClick : BaseWorkflowCommand
    {

        public WorkflowsPanelAltViewCommandClick()
            : base()
        {
            m_strName = "ESRI.ArcGIS.JTXUI.WorkflowCommands.WorkflowsPanelAltViewCommand";
            m_strCaption = "Workflow Panel Alt View";
            m_strToolTip = "WorkflowPanel Alt View";
            SetIcon(ESRI.ArcGIS.JTXUI.Properties.Resources.workflow);
        }

        public override void OnClick()
        {
            new WorkflowPanelAltView().InitSubPanel("subPanelAltView");
        }


        public override bool Enabled
        {
            get
            {
                // Enabled unconditionally, so the window can be opened whether or not a job, job
                // type or workflow is loaded.
                return true;
            }
        }

    }
}
