using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI;

namespace ESRI.ArcGIS.JTXUI.WorkflowCommands
{
    public partial class WorkflowPanelAltViewForm : Form
    {
        public WorkflowPanelAltViewForm()
        {
            InitializeComponent();
        }

        private WorkflowPanel m_wfPanel;

        /// <summary>
        /// Holds the panel handed in by WorkflowPanelAltView.InitSubPanel; the form itself never
        /// reads or displays it.
        /// </summary>
        public WorkflowPanel m_WorkflowPanel
        {
            get { return m_wfPanel; }
            set { m_wfPanel = value;}
        }
    }
}
