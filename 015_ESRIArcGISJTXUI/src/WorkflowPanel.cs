using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXWorkflowPanel
{
	/// <summary>
	/// The alternate view of a workflow: its steps as a list, each with its state, assignment and the steps its paths lead
	/// to. It shows the workflow that the workflow panel of the client's current view shows.
	/// </summary>
	public class WorkflowPanel : UserControl
	{
		private readonly ListView m_list = new ListView { Name = "stepList", Dock = DockStyle.Fill, View = View.Details, FullRowSelect = true };

		public WorkflowPanel()
		{
			m_list.Columns.Add("Step", 160);
			m_list.Columns.Add("State", 90);
			m_list.Columns.Add("Assigned To", 110);
			m_list.Columns.Add("Next Steps", 220);
			Controls.Add(m_list);
			subpanelWorkflow panel = (JTXApplication.GetInstance()?.CurrentView?.ViewPanel as IJTXJobViewPanel)?.JobPanels.OfType<subpanelWorkflow>().LastOrDefault();
			if (panel?.CurrentWorkflowConfiguration != null)
				ShowWorkflow(panel.CurrentWorkflowConfiguration, panel.CurrentJob as IJTXWorkflowExecution);
		}

		private void ShowWorkflow(IJTXWorkflowConfiguration workflow, IJTXWorkflowExecution execution)
		{
			int[] current = execution?.GetCurrentSteps() ?? new int[0];
			IJTXPath[] paths = workflow.GetPaths();
			foreach (int stepID in workflow.GetAllSteps())
			{
				IJTXStep3 step = (IJTXStep3)workflow.GetStep(stepID);
				string state = !current.Contains(stepID) ? "" : execution.IsStepStarted(stepID) ? Resources.StatusWorking : "Current";
				string assigned = step.AssignedType == jtxAssignmentType.jtxAssignmentTypeUnassigned ? Resources.Unassigned : step.AssignedTo;
				string next = string.Join(", ", paths.Where(p => p.FromStepID == stepID).Select(p => ((IJTXStep3)workflow.GetStep(p.ToStepID)).StepName));
				m_list.Items.Add(new ListViewItem(new[] { step.StepName, state, assigned, next }));
			}
		}
	}
}
