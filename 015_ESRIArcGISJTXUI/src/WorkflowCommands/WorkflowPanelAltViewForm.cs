using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXWorkflowPanel;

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
        /// Holds the panel handed in by WorkflowPanelAltView.InitSubPanel and shows it over the
        /// whole form.
        /// </summary>
        public WorkflowPanel m_WorkflowPanel
        {
            get { return m_wfPanel; }
            set { m_wfPanel = value; value.Dock = DockStyle.Fill; Controls.Add(value); Text = Properties.Resources.DefaultWorkflowTitle; }
        }
    }
}
