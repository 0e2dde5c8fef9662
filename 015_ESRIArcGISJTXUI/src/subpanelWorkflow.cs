using System;
using System.Collections.Generic;
using System.Drawing;
using System.Drawing.Printing;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using System.Xml.XPath;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTX.SoldeTro;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Properties;

namespace ESRI.ArcGIS.JTXUI
{
	/// <summary>
	/// The Jobs view's workflow panel: the workflow of the selected job (or of a job type, or of a workflow by itself) as
	/// a diagram with the job's current steps, the step actions and diagram edits that the workflow commands call, and a
	/// toolbar of those commands, read from the TOOL elements of the panel's configuration XML.
	/// </summary>
	public class subpanelWorkflow : UserControl, IJTXJobPanel, IJTXWorkflowPanel, IJTXWorkflowPanel2, IJTXXMLConfiguration
	{
		public enum jtxWorkflowAlignment
		{
			jtxWorkflowAlignLeft, jtxWorkflowAlignRight, jtxWorkflowAlignTop, jtxWorkflowAlignBottom,
			jtxWorkflowAlignCenterVertical, jtxWorkflowAlignCenterHorizontal
		}

		public enum jtxWorkflowTool
		{
			jtxWorkflowToolDefault, jtxWorkflowToolSelect, jtxWorkflowToolPan, jtxWorkflowToolZoomIn,
			jtxWorkflowToolZoomContinuous, jtxWorkflowToolAddEdge, jtxWorkflowToolText, jtxWorkflowToolIdentify
		}

		public enum jtxWorkflowEventType { jtxWorkflowStarted, jtxWorkflowStopped }

		private readonly ToolStrip m_toolStrip = new ToolStrip { Name = "toolStrip" };
		private readonly WorkflowGraphControl m_graph = new WorkflowGraphControl { Name = "workflowControl", Dock = DockStyle.Fill };
		private readonly Timer m_timer = new Timer { Interval = 500 };
		private readonly PrintDocument m_printDocument = new PrintDocument();
		private readonly List<WorkflowStep> m_steps = new List<WorkflowStep>();
		private IJTXApplication m_ipApplication;
		private IJTXDatabase m_ipDatabase;
		private IJTXJob m_ipJob;
		private IJTXJobType m_ipJobType;
		private IJTXWorkflowConfiguration m_ipWorkflow;
		private string m_strConfigurationXML;
		private jtxWorkflowTool m_tool;
		private IJTXWorkflowTool m_activeTool;

		public event OnJobUpdatedEventHandler OnJobUpdated;
		public event OnJobInvalidatedEventHandler OnJobInvalidated;
		public event EventHandler<WorkflowUpdatedEventArgs> OnWorkflowUpdated;

		public subpanelWorkflow()
		{
			Name = "subpanelWorkflow";
			Controls.Add(m_graph);
			Controls.Add(m_toolStrip);
			m_graph.ObjectDoubleClick += o => ShowProperties(o, CanEditWorkflow);
			m_graph.ObjectClick += OnObjectClick;
			m_graph.EdgeAdding += AddPath;
			m_graph.NodesMoved += () => WorkflowDirty = true;
			m_timer.Tick += (s, e) => UpdateButtons();
			m_printDocument.PrintPage += PrintPage;
		}

		#region IJTXJobPanel

		public string Caption => Resources.DefaultWorkflowCaption;
		public string Title => Resources.DefaultWorkflowTitle;
		public string Tooltip => Resources.DefaultWorkflowCaption;
		public Image Icon => Resources.workflow;
		public bool IsVisible => true;
		public bool IsDirty => WorkflowDirty;
		public bool CanUndo => false;
		public bool CanRedo => false;
		public bool CanSave => WorkflowDirty;

		public void Attach(IJTXApplication ipApplication)
		{
			m_ipApplication = ipApplication;
			LoadCommands();
			m_timer.Start();
		}

		public void SetJob(IJTXJob ipJob)
		{
			ShowWorkflow(ipJob, null, ipJob as IJTXWorkflowConfiguration);
		}

		/// <summary>The workflow of one job is shown; with several or none, nothing.</summary>
		public void SetJobs(List<IJTXJob> jobs)
		{
			SetJob(jobs != null && jobs.Count == 1 ? jobs[0] : null);
		}

		public void RefreshJob()
		{
			SetJob(m_ipJob);
		}

		public void ReloadWorkflow(IJTXJob ipJob)
		{
			SetJob(ipJob);
		}

		/// <summary>The workflow is saved once it is valid; its layout with it.</summary>
		public void Save()
		{
			if (!ValidateWorkflow())
				return;
			m_ipWorkflow.SaveModel();
			SaveLayout();
			WorkflowDirty = false;
		}

		public void Undo() { }
		public void Redo() { }

		public string ConfigurationXML
		{
			set { m_strConfigurationXML = value; }
		}

		#endregion

		#region What is shown

		public IJTXApplication Application => m_ipApplication;
		/// <summary>The application's database; a host without an application (the configuration manager) sets it.</summary>
		public IJTXDatabase Database
		{
			get { return m_ipApplication?.CurrentDatabase ?? m_ipDatabase; }
			set { m_ipDatabase = value; }
		}
		public IJTXJob CurrentJob => m_ipJob;

		public IJTXJobType CurrentJobType
		{
			get { return m_ipJobType; }
			set { ShowWorkflow(null, value, value as IJTXWorkflowConfiguration); }
		}

		/// <summary>A workflow shown by itself, not as a job's or a job type's.</summary>
		public IJTXWorkflowConfiguration CurrentWorkflow
		{
			get { return m_ipJob == null && m_ipJobType == null ? m_ipWorkflow : null; }
			set { ShowWorkflow(null, null, value); }
		}

		public IJTXWorkflowConfiguration CurrentWorkflowConfiguration => m_ipWorkflow;
		public WorkflowGraphControl WorkflowControl => m_graph;
		internal bool WorkflowDirty { get; set; }

		private IJTXWorkflowExecution Execution => m_ipJob as IJTXWorkflowExecution;

		internal WorkflowExecution CurrentWorkflowExecution =>
			Execution == null ? null : new WorkflowExecution { readyToWork = Execution.IsWorkflowCommitted };

		/// <summary>While a job is open and nobody has it, it can be updated when unassigned or by whom it is assigned to.</summary>
		public bool CanUpdate => m_ipJob == null
			? m_ipWorkflow != null
			: m_ipJob.Stage != jtxJobStage.jtxJobStageClosed && string.IsNullOrEmpty(((IJTXJob5)m_ipJob).UnavailableBy)
			  && (m_ipJob.AssignedType == jtxAssignmentType.jtxAssignmentTypeUnassigned || ConfigurationCache.IsValidEditorOfJob(m_ipJob));

		public bool CanManageWorkflow => ConfigurationCache.HasPrivilege(Constants.PRIV_MANAGE_WORKFLOW);

		/// <summary>The diagram may be changed: a job type's or a workflow's, or a job's own before it is committed.</summary>
		private bool CanEditWorkflow => m_ipJobType != null || CurrentWorkflow != null
			|| (m_ipJob != null && CanUpdate && CanManageWorkflow && !CurrentWorkflowExecution.readyToWork);

		public int SelectedNodeCount => m_graph.SelectedNodes.Count();

		internal jtxWorkflowTool CurrentWorkflowControlTool
		{
			get { return m_tool; }
			set
			{
				m_tool = value;
				switch (value)
				{
					case jtxWorkflowTool.jtxWorkflowToolPan: m_graph.Tool = WorkflowGraphTool.Pan; break;
					case jtxWorkflowTool.jtxWorkflowToolZoomIn: m_graph.Tool = WorkflowGraphTool.ZoomIn; break;
					case jtxWorkflowTool.jtxWorkflowToolZoomContinuous: m_graph.Tool = WorkflowGraphTool.ZoomContinuous; break;
					case jtxWorkflowTool.jtxWorkflowToolAddEdge: m_graph.Tool = WorkflowGraphTool.AddEdge; break;
					case jtxWorkflowTool.jtxWorkflowToolText:
					case jtxWorkflowTool.jtxWorkflowToolIdentify: m_graph.Tool = WorkflowGraphTool.Click; break;
					default: m_graph.Tool = WorkflowGraphTool.Select; break;
				}
			}
		}

		private void ShowWorkflow(IJTXJob job, IJTXJobType jobType, IJTXWorkflowConfiguration workflow)
		{
			m_ipJob = job;
			m_ipJobType = jobType;
			m_ipWorkflow = workflow;
			WorkflowDirty = false;
			LoadDiagram(null);
			if (ConfigurationCache.AutoFitWorkflow)
				m_graph.fitInWindow();
			if (ConfigurationCache.AutoSelectCurrentStep)
				foreach (WorkflowGraphNode node in m_graph.Nodes)
					node.Selected = node.Highlighted;
			UpdateButtons();
		}

		/// <summary>
		/// Builds the diagram from the workflow: a node for each step, an edge for each path, laid out by the layout given
		/// (else the workflow's own, else step after step); the current steps are highlighted.
		/// </summary>
		private void LoadDiagram(string layout)
		{
			m_graph.Nodes.Clear();
			m_graph.Edges.Clear();
			m_steps.Clear();
			if (m_ipWorkflow != null)
			{
				foreach (int stepID in m_ipWorkflow.GetAllSteps())
				{
					IJTXStep3 step = (IJTXStep3)m_ipWorkflow.GetStep(stepID);
					WorkflowStep ws = new WorkflowStep { iStepID = stepID, iStepTypeID = step.StepTypeID, nextSteps = new List<WorkflowPath>() };
					ws.userObject = m_graph.AddNode(stepID.ToString(), step.StepName, PointF.Empty, ws);
					m_steps.Add(ws);
				}
				foreach (IJTXPath path in m_ipWorkflow.GetPaths())
				{
					WorkflowStep from = FindStep(path.FromStepID), to = FindStep(path.ToStepID);
					WorkflowPath wp = new WorkflowPath { fromStepID = path.FromStepID, toStepID = path.ToStepID };
					wp.userObject = m_graph.AddEdge((WorkflowGraphNode)from.userObject, (WorkflowGraphNode)to.userObject, PathLabel(path), path);
					from.nextSteps.Add(wp);
				}
				LayOutStepAfterStep();
				layout = layout ?? m_ipWorkflow.Layout;
				if (!string.IsNullOrEmpty(layout))
					m_graph.ReadLayout(layout);
				ShowProgress();
			}
			m_graph.Invalidate();
		}

		private WorkflowStep FindStep(int stepID)
		{
			return WorkflowStep.FindStep(m_steps, new WorkflowStep { iStepID = stepID });
		}

		/// <summary>The path's name; a path without one shows its return codes.</summary>
		private static string PathLabel(IJTXPath ipPath)
		{
			Path path = new Path { Default = ipPath.ReturnCodes.Length == 0 };
			path.SetPathName(ipPath.Name);
			string label = path.LabelValue("");
			return label.Length > 0 || path.Default ? label : ipPath.Operator + " " + string.Join(Resources.Or, ipPath.ReturnCodes);
		}

		/// <summary>Each step one column to the right of the step before it; steps of one column one below the other.</summary>
		private void LayOutStepAfterStep()
		{
			Dictionary<int, int> column = m_steps.Where(s => !m_steps.Any(o => o.nextSteps.Any(p => p.toStepID == s.iStepID && p.fromStepID != s.iStepID)))
				.ToDictionary(s => s.iStepID, s => 0);
			for (int pass = 0; pass < m_steps.Count; pass++)
				foreach (WorkflowPath path in m_steps.SelectMany(s => s.nextSteps).Where(p => column.ContainsKey(p.fromStepID) && !column.ContainsKey(p.toStepID)))
					column[path.toStepID] = column[path.fromStepID] + 1;
			Dictionary<int, int> rows = new Dictionary<int, int>();
			foreach (WorkflowStep step in m_steps)
			{
				int c = column.TryGetValue(step.iStepID, out int value) ? value : 0;
				rows[c] = rows.TryGetValue(c, out int row) ? row + 1 : 0;
				((WorkflowGraphNode)step.userObject).Bounds.Location = new PointF(30 + 180 * c, 30 + 90 * rows[c]);
			}
		}

		/// <summary>A job's current steps are highlighted; a started step says so, and each its percent complete when shown.</summary>
		private void ShowProgress()
		{
			int[] current = CurrentSteps;
			foreach (WorkflowStep ws in m_steps)
			{
				WorkflowGraphNode node = (WorkflowGraphNode)ws.userObject;
				node.Highlighted = current.Contains(ws.iStepID);
				if (Execution == null)
					continue;
				string text = node.Highlighted && Execution.IsStepStarted(ws.iStepID) ? Resources.StatusWorking : "";
				if (ConfigurationCache.ShowStepPercent)
					text += " " + ((IJTXStep2)m_ipWorkflow.GetStep(ws.iStepID)).StepPercComplete + "%";
				node.Subtext = text.Trim();
			}
		}

		/// <summary>The diagram is built again, keeping its layout; the other panels hear that the job's workflow changed.</summary>
		private void WorkflowChanged()
		{
			LoadDiagram(m_graph.WriteLayout());
			UpdateButtons();
			if (m_ipJob != null)
				OnWorkflowUpdated?.Invoke(this, new WorkflowUpdatedEventArgs(m_ipJob));
		}

		private void SetStatusMessage(string message)
		{
			if (m_ipApplication != null)
				m_ipApplication.StatusMessage = message;
		}

		#endregion

		#region Steps

		private int[] CurrentSteps => Execution?.GetCurrentSteps() ?? new int[0];

		private IEnumerable<int> SelectedStepIDs => m_graph.SelectedNodes.Select(n => ((WorkflowStep)n.Tag).iStepID);

		/// <summary>The one selected step; null when none or several are selected.</summary>
		private IJTXStep SelectedStep => SelectedNodeCount == 1 ? m_ipWorkflow.GetStep(SelectedStepIDs.First()) : null;

		/// <summary>The current step worked on: the one current step, or of several the one selected; null for none.</summary>
		private IJTXStep CurrentStep
		{
			get
			{
				int[] current = CurrentSteps;
				List<int> selected = SelectedStepIDs.Where(current.Contains).ToList();
				if (selected.Count == 1)
					return m_ipWorkflow.GetStep(selected[0]);
				return current.Length == 1 ? m_ipWorkflow.GetStep(current[0]) : null;
			}
		}

		private bool ReadyToWork => CurrentWorkflowExecution?.readyToWork == true;

		public bool CanCheckCurrentStep => ReadyToWork && CurrentStep != null;

		public bool CanStartCurrentStep => CanCheckCurrentStep && !Execution.IsStepStarted(CurrentStep.StepID);

		/// <summary>Programs, custom steps and files or URLs are run; the other steps are only marked complete.</summary>
		public bool CanRunCurrentStep
		{
			get
			{
				jtxExecutionType? type = ReadyToWork ? (CurrentStep as IJTXStepType2)?.ExecutionType : null;
				return type == jtxExecutionType.jtxExecProgram || type == jtxExecutionType.jtxExecCustomStep || type == jtxExecutionType.jtxExecLaunchURL;
			}
		}

		public bool CanAutoRunCurrentStep => CanRunCurrentStep && CurrentStep.AutoRun;

		public List<string> GetCurrentStepNames()
		{
			return CurrentSteps.Select(id => ((IJTXStep3)m_ipWorkflow.GetStep(id)).StepName).ToList();
		}

		/// <summary>The current step to work on, when it is the user's (unassigned, or assigned to them or their group).</summary>
		private IJTXStep MyCurrentStep()
		{
			IJTXStep step = CurrentStep;
			if (step == null)
			{
				MessageBox.Show(this, Resources.SelectOneStep, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				return null;
			}
			bool mine = step.AssignedType == jtxAssignmentType.jtxAssignmentTypeUnassigned
				|| (step.AssignedType == jtxAssignmentType.jtxAssignmentTypeUser && string.Equals(step.AssignedTo, ConfigurationCache.GetCurrentSystemUser(false), StringComparison.OrdinalIgnoreCase))
				|| (step.AssignedType == jtxAssignmentType.jtxAssignmentTypeGroup && ConfigurationCache.GetMyGroups().Contains(step.AssignedTo));
			if (mine)
				return step;
			MessageBox.Show(this, string.Format(Resources.StepNotYours, ((IJTXStep3)step).StepName, step.AssignedTo), Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
			return null;
		}

		private void LogAction(string activityType, string notification, IJTXStep step)
		{
			JobUtilities.LogJobAction(Database, m_ipJob, activityType, step == null ? "" : ((IJTXStep3)step).StepName, null);
			if (notification != null)
				JobUtilities.SendNotification(notification, Database, m_ipJob, null);
		}

		public void MarkCurrentStepAsStarted()
		{
			IJTXStep step = MyCurrentStep();
			if (step == null)
				return;
			Execution.MarkStepAsStarted(step.StepID);
			LogAction(Constants.ACTTYPE_STEP_STARTED, Constants.NOTIF_STEP_STARTED, step);
			WorkflowChanged();
		}

		/// <summary>The current step is complete: the workflow moves on along the path its return code picks.</summary>
		public void CheckCurrentStep()
		{
			IJTXStep step = MyCurrentStep();
			if (step != null)
				MoveOn(step);
		}

		private void MoveOn(IJTXStep step)
		{
			int[] next = Execution.MarkStepAsDone(step.StepID);
			LogAction(Constants.ACTTYPE_STEP_COMPLETED, Constants.NOTIF_STEP_COMPLETED, step);
			SetStatusMessage(next.Length == 0 ? string.Format(Resources.WorkflowCompleted, m_ipJob.ID) : string.Format(Resources.StepExecutionComplete, ((IJTXStep3)step).StepName));
			WorkflowChanged();
		}

		/// <summary>Runs the current step; a step that marks itself complete then moves the workflow on.</summary>
		public void RunCurrentStep()
		{
			IJTXStep step = MyCurrentStep();
			if (step != null && Run(step) && step.SelfCheck)
				MoveOn(step);
		}

		/// <summary>Runs and completes the current step, and each step reached after it that also runs by itself.</summary>
		public void AutoRunCurrentStep()
		{
			for (int i = 0; i < m_steps.Count && CanAutoRunCurrentStep; i++)
			{
				IJTXStep step = MyCurrentStep();
				if (step == null || !Run(step))
					return;
				MoveOn(step);
			}
		}

		private bool Run(IJTXStep step)
		{
			string name = ((IJTXStep3)step).StepName;
			SetStatusMessage(string.Format(Resources.StepExecutionStart, name));
			LogAction(Constants.ACTTYPE_START_STEP_EXEC, null, step);
			IJTXExecuteInfo info;
			try
			{
				info = Execution.RunStep(step.StepID);
			}
			catch (Exception e)
			{
				MessageBox.Show(this, string.Format(Resources.StepExecError, name, e.Message), Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
				return false;
			}
			LogAction(Constants.ACTTYPE_STOP_STEP_EXEC, null, step);
			SetStatusMessage(info.ReturnCode == 0 ? string.Format(Resources.StepExecutionReturnSuccess, name) : string.Format(Resources.StepExecutionReturnFailure, name, info.ReturnCode));
			WorkflowChanged();
			return true;
		}

		/// <summary>The job's workflow is ready to work, once it has steps and is valid.</summary>
		internal void CommitWorkflow()
		{
			if (m_steps.Count == 0)
			{
				MessageBox.Show(this, Resources.CommitEmptyWorkflow, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				return;
			}
			if (!ValidateWorkflow())
				return;
			Execution.CommitWorkflow();
			LogAction(Constants.ACTTYPE_COMMIT_WORKFLOW, Constants.NOTIF_WORKFLOW_COMMITTED, null);
			WorkflowChanged();
		}

		internal void AssignSelectedStepToUser()
		{
			IJTXStep step = SelectedStep;
			if (step == null)
				return;
			AssignmentControl assignment = new AssignmentControl { Name = "assignment" };
			assignment.AttachAsOmnipotent(Database);
			assignment.AssignedType = step.AssignedType;
			assignment.AssignedTo = step.AssignedTo;
			if (!Prompt(assignment, Resources.CaptionAssignStep))
				return;
			step.AssignedType = assignment.AssignedType;
			step.AssignedTo = assignment.AssignedTo;
			step.Store();
			if (m_ipJob != null)
				LogAction(Constants.ACTTYPE_ASSIGN_STEP, Constants.NOTIF_STEP_ASSIGNED, step);
			WorkflowChanged();
		}

		internal void ChangeSelectedStepPercentComplete()
		{
			IJTXStep2 step = SelectedStep as IJTXStep2;
			if (step == null)
				return;
			NumericUpDown percent = new NumericUpDown { Name = "percent", Maximum = 100, Value = Math.Max(0, Math.Min(100, step.StepPercComplete)) };
			if (!Prompt(percent, Resources.CaptionChangeStepPercentage))
				return;
			step.StepPercComplete = (int)percent.Value;
			step.Store();
			WorkflowChanged();
		}

		/// <summary>Asks for one value in a small dialog; true when the user pressed OK.</summary>
		private bool Prompt(Control input, string caption)
		{
			using (Form form = new Form { Text = caption, ClientSize = new Size(320, 80), FormBorderStyle = FormBorderStyle.FixedDialog, MaximizeBox = false, MinimizeBox = false, ShowInTaskbar = false, StartPosition = FormStartPosition.CenterParent })
			{
				Button ok = new Button { Name = "ok", Text = "OK", DialogResult = DialogResult.OK, Location = new Point(150, 45) };
				Button cancel = new Button { Name = "cancel", Text = "Cancel", DialogResult = DialogResult.Cancel, Location = new Point(235, 45) };
				input.SetBounds(10, 12, 300, 24);
				form.Controls.AddRange(new[] { input, ok, cancel });
				form.AcceptButton = ok;
				form.CancelButton = cancel;
				return form.ShowDialog(this) == DialogResult.OK;
			}
		}

		#endregion

		#region Diagram

		/// <summary>A double-clicked (or identified) step or path shows its properties; they can be changed when editable.</summary>
		private void ShowProperties(object item, bool editable)
		{
			if (item is WorkflowGraphNode node)
			{
				IJTXStep step = m_ipWorkflow.GetStep(((WorkflowStep)node.Tag).iStepID);
				using (StepPropForm form = new StepPropForm(Database, step, ((IJTXStep3)step).StepName, editable, true, editable, m_ipJob == null))
					if (form.ShowDialog(this) == DialogResult.OK)
						WorkflowChanged();
			}
			else if (item is WorkflowGraphEdge edge)
			{
				IJTXPath ipPath = (IJTXPath)edge.Tag;
				Path path = new Path { SourceStep = ipPath.FromStepID, TargetStep = ipPath.ToStepID, Operator = ipPath.Operator, AssignedType = ipPath.AssignedType, AssignedTo = ipPath.AssignedTo, StatusID = ipPath.StatusID, Default = ipPath.ReturnCodes.Length == 0 };
				path.SetValues(ipPath.ReturnCodes);
				path.SetPathName(ipPath.Name);
				using (PathProperties form = new PathProperties(editable, true, true))
				{
					form.SetEditable(editable, m_ipJob == null);
					form.PathObject = path;
					if (!form.ShowProperties(this))
						return;
				}
				ipPath.Name = path.GetPathName();
				ipPath.ReturnCodes = path.Default ? new int[0] : path.GetValues();
				ipPath.Operator = path.Operator;
				ipPath.AssignedType = path.AssignedType;
				ipPath.AssignedTo = path.AssignedTo;
				ipPath.StatusID = (int)path.StatusID;
				ipPath.Store();
				WorkflowDirty = true;
				WorkflowChanged();
			}
		}

		/// <summary>The identify tool shows what is clicked; the text tool renames it.</summary>
		private void OnObjectClick(object item)
		{
			if (m_tool == jtxWorkflowTool.jtxWorkflowToolIdentify)
				ShowProperties(item, false);
			else if (m_tool == jtxWorkflowTool.jtxWorkflowToolText && CanEditWorkflow)
			{
				IJTXStep3 step = item is WorkflowGraphNode node ? (IJTXStep3)m_ipWorkflow.GetStep(((WorkflowStep)node.Tag).iStepID) : null;
				IJTXPath path = (item as WorkflowGraphEdge)?.Tag as IJTXPath;
				TextBox label = new TextBox { Name = "label", Text = step != null ? step.StepName : path.Name };
				if (!Prompt(label, Resources.CaptionText))
					return;
				if (step != null)
				{
					step.StepName = label.Text;
					step.Store();
				}
				else
				{
					path.Name = label.Text;
					path.Store();
				}
				WorkflowDirty = true;
				WorkflowChanged();
			}
		}

		private void AddPath(WorkflowGraphNode from, WorkflowGraphNode to)
		{
			if (!CanEditWorkflow)
				return;
			m_ipWorkflow.AddPath(((WorkflowStep)from.Tag).iStepID, ((WorkflowStep)to.Tag).iStepID);
			WorkflowDirty = true;
			WorkflowChanged();
		}

		internal void DeleteSelectedObject()
		{
			List<WorkflowGraphNode> nodes = m_graph.SelectedNodes.ToList();
			List<WorkflowGraphEdge> edges = m_graph.SelectedEdges.ToList();
			if (nodes.Count + edges.Count == 0
				|| MessageBox.Show(this, Resources.DeleteObjects, Resources.Delete, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
				return;
			edges.ForEach(e => m_ipWorkflow.DeletePath((IJTXPath)e.Tag));
			nodes.ForEach(n => m_ipWorkflow.DeleteStep(((WorkflowStep)n.Tag).iStepID));
			WorkflowDirty = true;
			WorkflowChanged();
		}

		internal void ClearWorkflow()
		{
			if (MessageBox.Show(this, Resources.ConfirmClear, Resources.ClearWorkflow, MessageBoxButtons.YesNo, MessageBoxIcon.Question) != DialogResult.Yes)
				return;
			m_steps.ForEach(s => m_ipWorkflow.DeleteStep(s.iStepID));
			WorkflowDirty = true;
			WorkflowChanged();
		}

		/// <summary>
		/// A workflow is valid with one start step, one end step, every step reached from the start and no path from a step
		/// to itself. A fault is shown; a valid workflow says so in the status bar.
		/// </summary>
		internal bool ValidateWorkflow()
		{
			string error = FindWorkflowError();
			if (error != null)
			{
				MessageBox.Show(this, error, Resources.InvalidWorkflow, MessageBoxButtons.OK, MessageBoxIcon.Exclamation);
				return false;
			}
			SetStatusMessage(Resources.SuccessfullyValidated);
			return true;
		}

		private string FindWorkflowError()
		{
			List<WorkflowPath> paths = m_steps.SelectMany(s => s.nextSteps).ToList();
			List<WorkflowStep> starts = m_steps.Where(s => !paths.Any(p => p.toStepID == s.iStepID)).ToList();
			List<WorkflowStep> ends = m_steps.Where(s => s.nextSteps.Count == 0).ToList();
			if (m_steps.Count == 0)
				return Resources.TooFewSteps;
			if (paths.Any(p => p.fromStepID == p.toStepID))
				return Resources.WorkflowErrorLoopsToSelf;
			if (starts.Count != 1)
				return starts.Count == 0 ? Resources.WorkflowErrorNoStartStep : Resources.WorkflowErrorMultipleStart;
			if (ends.Count != 1)
				return ends.Count == 0 ? Resources.WorkflowErrorNoExitStep : Resources.WorkflowErrorMultipleEndSteps;
			HashSet<int> reached = new HashSet<int> { starts[0].iStepID };
			for (int pass = 0; pass < m_steps.Count; pass++)
				paths.Where(p => reached.Contains(p.fromStepID)).ToList().ForEach(p => reached.Add(p.toStepID));
			return reached.Count < m_steps.Count ? Resources.WorkflowErrorFloatingSteps : null;
		}

		internal void SaveLayout()
		{
			m_ipWorkflow.Layout = m_graph.WriteLayout();
		}

		private void DiagramChanged()
		{
			WorkflowDirty = true;
			m_graph.Invalidate();
		}

		internal void AlignSelectedSteps(jtxWorkflowAlignment alignment)
		{
			List<WorkflowGraphNode> nodes = m_graph.SelectedNodes.ToList();
			if (nodes.Count < 2)
				return;
			RectangleF all = nodes.Select(n => n.Bounds).Aggregate(RectangleF.Union);
			foreach (WorkflowGraphNode n in nodes)
			{
				RectangleF b = n.Bounds;
				switch (alignment)
				{
					case jtxWorkflowAlignment.jtxWorkflowAlignLeft: b.X = all.Left; break;
					case jtxWorkflowAlignment.jtxWorkflowAlignRight: b.X = all.Right - b.Width; break;
					case jtxWorkflowAlignment.jtxWorkflowAlignTop: b.Y = all.Top; break;
					case jtxWorkflowAlignment.jtxWorkflowAlignBottom: b.Y = all.Bottom - b.Height; break;
					case jtxWorkflowAlignment.jtxWorkflowAlignCenterVertical: b.X = all.X + (all.Width - b.Width) / 2; break;
					case jtxWorkflowAlignment.jtxWorkflowAlignCenterHorizontal: b.Y = all.Y + (all.Height - b.Height) / 2; break;
				}
				n.Bounds = b;
			}
			DiagramChanged();
		}

		/// <summary>The selected steps are spread evenly between the first and the last of them.</summary>
		private void Distribute(bool horizontally)
		{
			List<WorkflowGraphNode> nodes = m_graph.SelectedNodes.OrderBy(n => horizontally ? n.Bounds.X : n.Bounds.Y).ToList();
			if (nodes.Count < 3)
				return;
			float first = horizontally ? nodes[0].Bounds.X : nodes[0].Bounds.Y;
			float step = ((horizontally ? nodes.Last().Bounds.X : nodes.Last().Bounds.Y) - first) / (nodes.Count - 1);
			for (int i = 1; i < nodes.Count - 1; i++)
				if (horizontally) nodes[i].Bounds.X = first + i * step;
				else nodes[i].Bounds.Y = first + i * step;
			DiagramChanged();
		}

		internal void DistributeSelectedStepsHorizontally() { Distribute(true); }
		internal void DistributeSelectedStepsVertically() { Distribute(false); }

		internal void SetLineColorOfSelectedElements(Color color)
		{
			m_graph.SelectedNodes.ToList().ForEach(n => n.LineColor = color);
			m_graph.SelectedEdges.ToList().ForEach(e => e.LineColor = color);
			DiagramChanged();
		}

		internal void SetTextColorOfSelectedElements(Color color)
		{
			m_graph.SelectedNodes.ToList().ForEach(n => n.TextColor = color);
			m_graph.SelectedEdges.ToList().ForEach(e => e.TextColor = color);
			DiagramChanged();
		}

		internal void SetFillColorOfSelectedNodes(Color color)
		{
			m_graph.SelectedNodes.ToList().ForEach(n => n.FillColor = color);
			DiagramChanged();
		}

		internal void ZoomToCurrentSteps()
		{
			List<WorkflowGraphNode> current = m_graph.Nodes.Where(n => n.Highlighted).ToList();
			if (current.Count == 0)
				m_graph.fitInWindow();
			else
				m_graph.zoomToRect(current.Select(n => n.Bounds).Aggregate(RectangleF.Union));
		}

		internal void PrintSetupGraph()
		{
			try
			{
				using (PageSetupDialog dialog = new PageSetupDialog { Document = m_printDocument })
					dialog.ShowDialog(this);
			}
			catch (Exception e)
			{
				MessageBox.Show(this, e.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		internal void PrintGraph()
		{
			try
			{
				using (PrintDialog dialog = new PrintDialog { Document = m_printDocument })
					if (dialog.ShowDialog(this) == DialogResult.OK)
						m_printDocument.Print();
			}
			catch (Exception e)
			{
				MessageBox.Show(this, e.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
		}

		/// <summary>The whole diagram on one page, within its margins, at most at its own size.</summary>
		private void PrintPage(object sender, PrintPageEventArgs e)
		{
			if (m_graph.Nodes.Count > 0)
			{
				RectangleF all = m_graph.Nodes.Select(n => n.Bounds).Aggregate(RectangleF.Union);
				float scale = Math.Min(1, Math.Min(e.MarginBounds.Width / all.Width, e.MarginBounds.Height / all.Height));
				e.Graphics.TranslateTransform(e.MarginBounds.X, e.MarginBounds.Y);
				e.Graphics.ScaleTransform(scale, scale);
				e.Graphics.TranslateTransform(-all.X, -all.Y);
				m_graph.Draw(e.Graphics);
			}
			e.HasMorePages = false;
		}

		#endregion

		#region Toolbar

		/// <summary>
		/// The toolbar's commands: each TOOL element (config "dll") names its assembly (assembly_source_type "file" or
		/// "gac", assembly_source) and class (view_class_name); group "true" starts a group, showtext "true" shows the
		/// caption. Each command is attached to the application and to this panel.
		/// </summary>
		private void LoadCommands()
		{
			m_toolStrip.Items.Clear();
			if (string.IsNullOrEmpty(m_strConfigurationXML))
				return;
			XPathNodeIterator tools = new XPathDocument(new StringReader(m_strConfigurationXML)).CreateNavigator().Select("//TOOL[@config='dll']");
			while (tools.MoveNext())
			{
				XPathNavigator tool = tools.Current;
				string source = tool.GetAttribute("assembly_source", ""), className = tool.GetAttribute("view_class_name", "");
				object item = tool.GetAttribute("assembly_source_type", "") == "gac"
					? ReflectionUtilities.LoadAssemblyFromGAC(source, className)
					: ReflectionUtilities.LoadAssemblyFromFile(source, className);
				if (!(item is IJTXToolbarButton button))
					continue;
				button.Attach(m_ipApplication);
				button.Attach(this);
				if (tool.GetAttribute("group", "") == "true")
					m_toolStrip.Items.Add(new ToolStripSeparator());
				ToolStripItem toolItem;
				if (button is IJTXWorkflowColorPicker picker)
				{
					ToolStripSplitButton split = new ToolStripSplitButton();
					split.ButtonClick += (s, e) => OnToolClick(button);
					split.DropDownItems.Add(button.Caption + "...", null, (s, e) => PickColor(picker));
					toolItem = split;
				}
				else
				{
					toolItem = new ToolStripButton();
					toolItem.Click += (s, e) => OnToolClick(button);
				}
				toolItem.Name = button.Name;
				toolItem.Text = button.Caption;
				toolItem.ToolTipText = button.ToolTip;
				toolItem.Image = button.Icon;
				toolItem.Tag = button;
				toolItem.DisplayStyle = tool.GetAttribute("showtext", "") == "true" ? ToolStripItemDisplayStyle.ImageAndText : ToolStripItemDisplayStyle.Image;
				m_toolStrip.Items.Add(toolItem);
			}
		}

		/// <summary>A tool stays active until another tool is picked; a command runs at once.</summary>
		private void OnToolClick(IJTXToolbarButton button)
		{
			try
			{
				if (button is IJTXWorkflowTool tool)
				{
					m_activeTool?.Deactivate();
					m_activeTool = tool;
				}
				button.OnClick();
			}
			catch (Exception e)
			{
				MessageBox.Show(this, e.Message, Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
			}
			UpdateButtons();
		}

		private void PickColor(IJTXWorkflowColorPicker picker)
		{
			using (ColorDialog dialog = new ColorDialog { Color = picker.CurrentColor })
				if (dialog.ShowDialog(this) == DialogResult.OK)
					picker.OnColorPick(dialog.Color);
		}

		/// <summary>Each command's enabled and visible state, and the active tool checked; all off while nothing is shown.</summary>
		private void UpdateButtons()
		{
			foreach (ToolStripItem toolItem in m_toolStrip.Items)
			{
				if (!(toolItem.Tag is IJTXToolbarItem item))
					continue;
				toolItem.Enabled = m_ipWorkflow != null && item.Enabled;
				toolItem.Visible = item.Visible;
				toolItem.Image = item.Icon;
				if (toolItem is ToolStripButton button)
					button.Checked = item == m_activeTool;
			}
		}

		protected override void Dispose(bool disposing)
		{
			if (disposing)
			{
				m_timer.Dispose();
				m_printDocument.Dispose();
			}
			base.Dispose(disposing);
		}

		#endregion
	}

	/// <summary>
	/// Utility class to support workflow panel: the state of the shown job's workflow.
	/// </summary>
	internal class WorkflowExecution
	{
		/// <summary>The workflow is committed: its steps are worked on, and it is no longer edited.</summary>
		public bool readyToWork;
	}
}
