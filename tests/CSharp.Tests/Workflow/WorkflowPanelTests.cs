/*
 * Drives the job workflow panel through its toolbar, its mouse handlers and its modal dialogs,
 * then checks the job, workflow and history that result. Each test works on a fresh temp copy of
 * SampleDatabase.xml. Open configures the panel's toolbar with every name in Commands, docks it in
 * a shown form, attaches an application and sets the job. Item and Click refresh the buttons'
 * state by reflection before reading or clicking a tool. Dialogs are handled on Application.Idle,
 * where AnswerDialog records each one and runs the next queued answer, so answers must be queued
 * before the click that opens the dialog.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.SoldeTro;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;
using Xunit;

/// <summary>
/// The jobs of 015: the workflow panel as the Jobs view docks it (configuration XML, Attach, SetJob; attached to 045's
/// application for job panels outside the client, or in the client itself), its commands clicked on its own toolbar,
/// on a copy of the stand-in's sample database.
/// </summary>
[Collection("WinForms")]
public class WorkflowPanelTests : IDisposable
{
    /// <summary>
    /// Prefix of every tool's class name; the toolbar items are keyed by the full name, so Item
    /// looks them up as NS + name.
    /// </summary>
    const string NS = "ESRI.ArcGIS.JTXUI.WorkflowCommands.";
    /// <summary>
    /// Open turns each name into one TOOL element of the panel's configuration XML, in this order.
    /// </summary>
    static readonly string[] Commands = ("CheckCommand RunCommand MarkAsStartedCommand AssignCommand ChangeStepPercentageCommand CommitCommand " +
        "ValidateCommand SaveWorkflowCommand ClearCommand DeleteCommand SelectTool PanTool ZoomInTool ZoomContinuous FixedZoomInCommand " +
        "FixedZoomOutCommand FitToWindowCommand ZoomToCurrentStepsCommand PathTool TextTool IdentifyTool AlignLeftCommand AlignRightCommand " +
        "AlignTopCommand AlignBottomCommand AlignCenterVerticalCommand AlignCenterHorizontalCommand DistributeHorizontalCommand " +
        "DistributeVerticalCommand LineColorPickerCommand TextColorPickerCommand FillColorPickerCommand PrintCommand WorkflowsPanelAltViewCommandClick").Split(' ');

    /// <summary>
    /// Set by Open; the client test sets only m_panel, taken from the client's Jobs view.
    /// </summary>
    JTXDatabase m_db;
    IJTXApplication m_app;
    subpanelWorkflow m_panel;
    IJTXJob m_job;
    /// <summary>
    /// Hosts the panel in every test, and the client's main control in the last one; disposed in
    /// Dispose.
    /// </summary>
    readonly Form m_form = new Form { ClientSize = new Size(900, 500) };
    /// <summary>
    /// Each dialog seen, as "title: message"; tests compare single entries, the last entry or the
    /// count.
    /// </summary>
    readonly List<string> m_dialogs = new List<string>();
    /// <summary>
    /// Answers are used first in, first out, one per dialog; with none queued the dialog is
    /// cancelled.
    /// </summary>
    readonly Queue<Action<Form>> m_answers = new Queue<Action<Form>>();
    /// <summary>
    /// Idle fires again while a dialog stays open, and this keeps the same dialog from being
    /// recorded and answered twice.
    /// </summary>
    Form m_answered;

    /// <summary>
    /// Removed in Dispose, so a finished test's handler does not go on answering dialogs.
    /// </summary>
    public WorkflowPanelTests() { Application.Idle += AnswerDialog; }

    public void Dispose()
    {
        Application.Idle -= AnswerDialog;
        m_form.Dispose();
    }

    /// <summary>Each modal dialog is noted ("title: message") and answered in turn; one not expected is cancelled.</summary>
    void AnswerDialog(object sender, EventArgs e)
    {
        // The topmost open dialog is the last visible modal form in OpenForms, skipping the one
        // already handled.
        Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal && x != m_answered);
        if (f == null) return;
        m_answered = f;
        // The message comes from a private field, msgbox_text; a form without that field leaves
        // the entry ending after ": ".
        m_dialogs.Add(f.Text + ": " + f.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance)?.GetValue(f));
        // Setting DialogResult closes the modal form, which lets the click that opened it return.
        if (m_answers.Count > 0) m_answers.Dequeue()(f);
        else f.DialogResult = DialogResult.Cancel;
    }

    void Answer(Action<Form> act) => m_answers.Enqueue(act);
    /// <summary>
    /// Searches all descendants and takes the first match; throws if no control has that name.
    /// </summary>
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];

    /// <summary>The job's workflow in the panel, as the Jobs view shows it; the job is assigned to the user running the tests.</summary>
    void Open(int jobID)
    {
        // A unique temp copy per test, so no test sees another's changes to the sample database.
        string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xml");
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml"), file);
        m_db = new JTXDatabase("Sample", new JTXDataStore(file));
        ConfigurationCache.InitializeCache(m_db);
        // Both are turned off before the panel is built, so the diagram is neither fitted to the
        // window nor given a selection on its own. The zoom levels and selection counts the tests
        // check start from that state.
        ConfigurationCache.AutoFitWorkflow = ConfigurationCache.AutoSelectCurrentStep = false;
        m_job = m_db.JobManager.GetJob(jobID);
        // The job is assigned to the current user; the commit test shows commands refusing an
        // unassigned job.
        m_job.AssignedType = jtxAssignmentType.jtxAssignmentTypeUser;
        m_job.AssignedTo = ConfigurationCache.GetCurrentSystemUser(false);
        m_panel = new subpanelWorkflow { Dock = DockStyle.Fill };
        ((IJTXXMLConfiguration)m_panel).ConfigurationXML = "<CONFIGURATION><TOOLBAR>" + string.Concat(Commands.Select(c =>
            $"<TOOL config='dll' assembly_source_type='file' assembly_source='ESRI.ArcGIS.JTXUI.WorkflowCommands.dll' view_class_name='{NS}{c}'/>")) + "</TOOLBAR></CONFIGURATION>";
        // Same order as the Jobs view: configuration XML, docking, Attach, then SetJob.
        m_form.Controls.Add(m_panel);
        m_form.Show();
        // Kept in m_app so the validation test can read its status message.
        m_panel.Attach(m_app = JTXDesktopSteps.JTXArcMapApplication.GetInstance(m_db));
        m_panel.SetJob(m_job);
    }

    /// <summary>The toolbar item after the panel's refresh of the commands' state.</summary>
    ToolStripItem Item(string name)
    {
        // UpdateButtons is private; invoking it makes Enabled reflect the current selection and
        // job state before an item is read.
        typeof(subpanelWorkflow).GetMethod("UpdateButtons", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(m_panel, null);
        // Returns null when no toolbar item carries that name.
        return Find<ToolStrip>(m_panel, "toolStrip").Items[NS + name];
    }

    void Click(string name)
    {
        ToolStripItem item = Item(name);
        // A disabled item ignores PerformClick, so asserting first makes the test fail at the
        // command rather than at a later check.
        Assert.True(item.Enabled, name + " is enabled");
        // A split button is clicked on its button part, not its drop-down arrow.
        if (item is ToolStripSplitButton split) split.PerformButtonClick();
        else item.PerformClick();
    }

    WorkflowGraphControl Graph => m_panel.WorkflowControl;
    WorkflowGraphNode Node(string name) => Graph.Nodes.Single(n => n.Text == name);
    /// <summary>
    /// IDs of the job's current steps, e.g. {2} for job 1 while it sits at Edit Parcels.
    /// </summary>
    int[] Current => ((IJTXWorkflowExecution)m_job).GetCurrentSteps();
    IJTXWorkflowConfiguration Workflow => (IJTXWorkflowConfiguration)m_job;
    /// <summary>
    /// COMMENTS of every history row, in the store's row order.
    /// </summary>
    IEnumerable<string> History => m_db.Store.Rows("JTX_HISTORY").Select(r => (string)r.Attribute("COMMENTS"));

    /// <summary>A mouse event on the diagram at a point of the diagram (shown at its own size).</summary>
    void Mouse(string handler, PointF at, MouseButtons button = MouseButtons.Left)
    {
        // The mouse handlers are protected on Control, so they are invoked by reflection with one
        // click, zero wheel delta and coordinates truncated to int. At zoom 1 the diagram points
        // and control points coincide.
        typeof(Control).GetMethod(handler, BindingFlags.NonPublic | BindingFlags.Instance)
            .Invoke(Graph, new object[] { new MouseEventArgs(button, 1, (int)at.X, (int)at.Y, 0) });
    }

    /// <summary>
    /// Middle of the step's bounds; e.g. bounds (30, 30, 130, 50) give (95, 55).
    /// </summary>
    static PointF Center(WorkflowGraphNode n) => new PointF(n.Bounds.X + n.Bounds.Width / 2, n.Bounds.Y + n.Bounds.Height / 2);

    [Fact]
    public void ShowsTheJobsWorkflowWithItsCurrentStepAndSelectsSteps()
    {
        Open(1);
        // Job 1's current step is Edit Parcels, so it is the only highlighted step.
        Assert.Equal(new[] { "Define AOI", "Edit Parcels", "Run QC", "Close Job" }, Graph.Nodes.Select(n => n.Text));
        Assert.Equal(new[] { "Edit Parcels" }, Graph.Nodes.Where(n => n.Highlighted).Select(n => n.Text));
        Assert.Contains(Graph.Edges, e => e.Text == "Failed" && e.From.Text == "Run QC" && e.To.Text == "Edit Parcels");
        // Assign needs a selected step, and none is selected yet.
        Assert.False(Item("AssignCommand").Enabled);
        // A down and an up at the same point act as a click that selects the step.
        Mouse("OnMouseDown", Center(Node("Run QC")));
        Mouse("OnMouseUp", Center(Node("Run QC")));
        Assert.True(Node("Run QC").Selected);
        Assert.Equal(1, m_panel.SelectedNodeCount);
        Assert.True(Item("AssignCommand").Enabled);
    }

    [Fact]
    public void CheckAndRunMoveTheCurrentStepAlongItsPath()
    {
        Open(1);
        // Run stays disabled until Check has moved the current step on.
        Assert.False(Item("RunCommand").Enabled);
        Click("CheckCommand");
        // Check completes Edit Parcels (2), and the path leads on to Run QC (3).
        Assert.Equal(new[] { 3 }, Current);
        Click("RunCommand");
        Assert.Equal(new[] { 4 }, Current);
        Assert.Equal("Done Working", m_job.Status.Name);
        Assert.Equal(new[] { "Edit Parcels", "Run QC", "Run QC", "Run QC" }, History);
        Assert.True(Node("Close Job").Highlighted);
    }

    [Fact]
    public void MarkStartedShowsTheCurrentStepAsWorking()
    {
        // Job 2's current step is Define AOI (1), not yet started.
        Open(2);
        Click("MarkAsStartedCommand");
        Assert.True(((IJTXWorkflowExecution)m_job).IsStepStarted(1));
        Assert.StartsWith("Working", Node("Define AOI").Subtext);
        // Once the step is started, the command cannot be used on it again.
        Assert.False(Item("MarkAsStartedCommand").Enabled);
    }

    [Fact]
    public void AssignTheSelectedStepToAGroup()
    {
        Open(1);
        // Selected directly, without going through the mouse.
        Node("Edit Parcels").Selected = true;
        // Queued before the click, because the dialog opens during Click and is answered on Idle.
        Answer(f =>
        {
            AssignmentControl assignment = Find<AssignmentControl>(f, "assignment");
            assignment.AssignedType = jtxAssignmentType.jtxAssignmentTypeGroup;
            assignment.AssignedTo = "Technicians";
            Find<Button>(f, "ok").PerformClick();
        });
        Click("AssignCommand");
        // Step 2 is Edit Parcels.
        IJTXStep step = Workflow.GetStep(2);
        Assert.Equal(jtxAssignmentType.jtxAssignmentTypeGroup, step.AssignedType);
        Assert.Equal("Technicians", step.AssignedTo);
    }

    [Fact]
    public void CommitMakesTheJobsWorkflowReadyToWork()
    {
        // Job 3's workflow is not committed, so Check is disabled until Commit.
        Open(3);
        Assert.False(Item("CheckCommand").Enabled);
        Click("CommitCommand");
        Assert.True(((IJTXWorkflowExecution)m_job).IsWorkflowCommitted);
        // Committing makes the first step, 1, current.
        Assert.Equal(new[] { 1 }, Current);
        Assert.False(Item("CommitCommand").Enabled);
        Assert.True(Item("CheckCommand").Enabled);
    }

    [Fact]
    public void AlignTheSelectedSteps()
    {
        Open(3);
        WorkflowGraphNode[] nodes = { Node("Define AOI"), Node("Edit Parcels"), Node("Run QC") };
        foreach (WorkflowGraphNode n in nodes)
            n.Selected = true;
        // Each entry names an align command, the side or centre of the bounds it lines up, and the
        // coordinate every node must share afterward.
        var expected = new (string command, Func<RectangleF, float> at, float value)[]
        {
            ("AlignLeftCommand", b => b.Left, 30), ("AlignRightCommand", b => b.Right, 520), ("AlignTopCommand", b => b.Top, 30),
            ("AlignBottomCommand", b => b.Bottom, 160), ("AlignCenterVerticalCommand", b => b.X + b.Width / 2, 275),
            ("AlignCenterHorizontalCommand", b => b.Y + b.Height / 2, 95)
        };
        foreach (var (command, at, value) in expected)
        {
            // Each command starts from nodes at (30,30), (210,70) and (390,110). If each node is
            // 130 by 50, right = 390+130 = 520 and bottom = 110+50 = 160. The vertical centre line
            // is then (30+520)/2 = 275, and the horizontal one (30+160)/2 = 95.
            for (int i = 0; i < nodes.Length; i++)
                nodes[i].Bounds.Location = new PointF(30 + 180 * i, 30 + 40 * i);
            Click(command);
            Assert.All(nodes, n => Assert.Equal(value, at(n.Bounds)));
        }
        // Moving steps leaves the layout unsaved until Save.
        Assert.True(m_panel.IsDirty);
    }

    [Fact]
    public void LineTextAndFillColoursAreSetAndKeptWithTheSavedLayout()
    {
        Open(3);
        Node("Run QC").Selected = true;
        // The test expects each picker to apply red to the selected step's line, text and fill.
        Click("LineColorPickerCommand");
        Click("TextColorPickerCommand");
        Click("FillColorPickerCommand");
        // Saving clears the panel's unsaved state.
        Click("SaveWorkflowCommand");
        Assert.False(m_panel.IsDirty);
        // The job is reloaded from the database, so the colours are shown to be stored, not only
        // drawn.
        m_panel.SetJob(m_db.JobManager.GetJob(3));
        WorkflowGraphNode qc = Node("Run QC");
        // Distinct leaves the single red value only when all three colours are red.
        Assert.Equal(new[] { Color.Red.ToArgb() }, new[] { qc.LineColor, qc.TextColor, qc.FillColor }.Select(c => c.ToArgb()).Distinct());
        // An unselected step keeps its black line.
        Assert.Equal(Color.Black.ToArgb(), Node("Close Job").LineColor.ToArgb());
    }

    [Fact]
    public void ZoomInOutContinuouslyAndToTheCurrentSteps()
    {
        Open(1);
        Click("FixedZoomInCommand");
        // A fixed zoom in gives 1.25, and zoom out returns to 1.0; both are compared to 6 decimal
        // places.
        Assert.Equal(1.25, Graph.zoomLevel(), 6);
        Click("FixedZoomOutCommand");
        Assert.Equal(1.0, Graph.zoomLevel(), 6);
        Click("ZoomContinuous");
        // A 50-pixel upward drag in continuous mode must give exp(0.5), about 1.6487.
        Mouse("OnMouseDown", new PointF(400, 300));
        Mouse("OnMouseMove", new PointF(400, 250));
        Mouse("OnMouseUp", new PointF(400, 250));
        Assert.Equal(Math.Exp(0.5), Graph.zoomLevel(), 6);
        Click("ZoomToCurrentStepsCommand");
        Assert.Equal(2.0, Graph.zoomLevel(), 6);
    }

    [Fact]
    public void ClearRemovesEveryStepOnceConfirmed()
    {
        Open(3);
        // Clear asks for confirmation, so Yes is queued first.
        Answer(f => f.DialogResult = DialogResult.Yes);
        Click("ClearCommand");
        Assert.Empty(Graph.Nodes);
        // Clear empties both the diagram and the stored workflow.
        Assert.Empty(Workflow.GetAllSteps());
        Assert.Empty(Workflow.GetPaths());
    }

    [Fact]
    public void StepAndPathPropertiesAreEditedAndKept()
    {
        Open(3);
        // In the step dialog the test renames the step, turns on auto-run and presses OK.
        Answer(f =>
        {
            Find<TextBox>(f, "textbox_name").Text = "Edit Parcel Lines";
            Find<CheckBox>(f, "checkBox_autoRun").Checked = true;
            Find<Button>(f, "button_okay").PerformClick();
        });
        // Double-clicking a step opens its properties dialog.
        Mouse("OnMouseDoubleClick", Center(Node("Edit Parcels")));
        // Read back through the job manager, so the change is shown to be stored.
        IJTXStep3 step = (IJTXStep3)((IJTXWorkflowConfiguration)m_db.JobManager.GetJob(3)).GetStep(2);
        Assert.Equal("Edit Parcel Lines", step.StepName);
        Assert.True(step.AutoRun);
        Assert.Contains(Graph.Nodes, n => n.Text == "Edit Parcel Lines");

        // The path dialog is accepted through its AcceptButton, not by a named button.
        Answer(f =>
        {
            Find<TextBox>(f, "txtPathName").Text = "QC passed";
            ((Button)f.AcceptButton).PerformClick();
        });
        WorkflowGraphEdge passed = Graph.Edges.Single(e => e.Text == "Passed");
        // Halfway between the two steps horizontally, at the height of the From step's centre.
        Mouse("OnMouseDoubleClick", new PointF((Center(passed.From).X + Center(passed.To).X) / 2, Center(passed.From).Y));
        IJTXPath path = Workflow.GetPaths().Single(p => p.FromStepID == 3 && p.ToStepID == 4);
        Assert.Equal("QC passed", path.Name);
        // Renaming the path leaves its return code, 0, unchanged.
        Assert.Equal(new[] { 0 }, path.ReturnCodes);
        Assert.Contains(Graph.Edges, e => e.Text == "QC passed");
        // Checks that the form is usable again once the modal dialog closes.
        Assert.True(m_form.Enabled, "the window is usable again after OK");
    }

    /// <summary>A committed workflow's step is only shown: its properties cannot be stored.</summary>
    [Fact]
    public void AStepOfACommittedWorkflowIsShownReadOnly()
    {
        Open(1);
        // Stays null if no dialog appears, and Assert.False fails on null as well.
        bool? ok = null;
        Answer(f => { ok = Find<Button>(f, "button_okay").Enabled; f.DialogResult = DialogResult.Cancel; });
        Mouse("OnMouseDoubleClick", Center(Node("Edit Parcels")));
        Assert.False(ok);
    }

    [Fact]
    public void PrintGoesAsFarAsThePrintDialogs()
    {
        Open(1);
        // The Print dialog is cancelled because no answer is queued.
        Click("PrintTool");
        Assert.StartsWith("Print", m_dialogs.Last());
    }

    /// <summary>Each fault of a workflow is named when it is validated; a valid workflow is reported in the status bar.</summary>
    [Fact]
    public void ValidationNamesTheFaultOfTheWorkflow()
    {
        Open(3);
        Click("ValidateCommand");
        // A valid workflow is reported in the status bar, not in a dialog.
        Assert.Equal("The workflow is valid.", m_app.StatusMessage);
        string Validate()
        {
            // Reloaded so the panel validates the workflow as edited below.
            m_panel.ReloadWorkflow(m_job);
            // Cleared so that Single sees only this validation's dialog.
            m_dialogs.Clear();
            Click("ValidateCommand");
            return m_dialogs.Single();
        }
        // A path from step 4 to itself.
        IJTXPath loop = Workflow.AddPath(4, 4);
        Assert.Equal("Invalid Workflow: A path leads from a step back to itself.", Validate());
        Workflow.DeletePath(loop);
        // With the path out of step 1 removed, step 1 has no outgoing path, so there is more than
        // one end step.
        Workflow.DeletePath(Workflow.GetPaths().Single(p => p.FromStepID == 1));
        Assert.Equal("Invalid Workflow: The workflow has more than one end step.", Validate());
        // A single end step again, but the step that step 1 used to lead to is no longer
        // reachable.
        Workflow.AddPath(1, 4);
        Assert.Equal("Invalid Workflow: Some steps cannot be reached from the start step.", Validate());
        Workflow.DeleteStep(2);
        Workflow.DeleteStep(3);
        // Paths 1→4 and 4→1 form a cycle, so every step has an incoming path and none can be the
        // start.
        Workflow.AddPath(4, 1);
        Assert.Equal("Invalid Workflow: The workflow has no start step.", Validate());
    }

    [Fact]
    public void AStepAssignedToSomeoneElseIsNotChecked()
    {
        Open(1);
        IJTXStep step = Workflow.GetStep(2);
        // Edit Parcels is given to another user, so Check must refuse with an error and leave step
        // 2 current.
        step.AssignedType = jtxAssignmentType.jtxAssignmentTypeUser;
        step.AssignedTo = "bob";
        Click("CheckCommand");
        Assert.Equal("Error: Step Edit Parcels is assigned to bob.", m_dialogs.Single());
        Assert.Equal(new[] { 2 }, Current);
    }

    [Fact]
    public void AFailedRunGoesBackAlongThePathOfItsReturnCode()
    {
        Open(1);
        ((IJTXStepTypeEdit)m_db.ConfigurationManager.GetStepTypeByID(3)).ProgramCalled = "false";
        Click("CheckCommand");
        Click("RunCommand");
        Assert.Equal(new[] { 2 }, Current);
        Assert.Empty(m_dialogs);
    }

    [Fact]
    public void CommitIsRefusedForAnUnassignedJobAndAnEmptyWorkflow()
    {
        Open(3);
        // Unassigned only for the first commit, which must be refused; then the user assignment is
        // restored.
        m_job.AssignedType = jtxAssignmentType.jtxAssignmentTypeUnassigned;
        Click("CommitCommand");
        m_job.AssignedType = jtxAssignmentType.jtxAssignmentTypeUser;
        Answer(f => f.DialogResult = DialogResult.Yes);
        Click("ClearCommand");
        Click("CommitCommand");
        // Three dialogs are expected: the refusal, the Clear confirmation, and the empty-workflow
        // error.
        Assert.Equal(3, m_dialogs.Count);
        Assert.StartsWith(": The workflow cannot be committed while the job is unassigned.", m_dialogs[0]);
        Assert.Equal("Error: A workflow with no steps cannot be committed.", m_dialogs[2]);
        Assert.False(((IJTXWorkflowExecution)m_job).IsWorkflowCommitted);
    }

    [Fact]
    public void EditingAStepKeepsItsAsynchronousOption()
    {
        Open(3);
        // Async is set on the stored step, so pressing OK without changes must keep it.
        Workflow.GetStep(3).Async = true;
        Answer(f => Find<Button>(f, "button_okay").PerformClick());
        Mouse("OnMouseDoubleClick", Center(Node("Run QC")));
        Assert.True(Workflow.GetStep(3).Async);
    }

    /// <summary>
    /// In the client: JTXApplication and JTXMainControl on a copy of the sample database, with a UI configuration whose
    /// Jobs view docks the workflow panel; the panel's alternate view lists the steps of the job it shows.
    /// </summary>
    [Fact]
    public void AlternateViewListsTheStepsOfTheJobShownInTheClientsWorkflowPanel()
    {
        // Temp directory for the client's files, with a bin folder for its UI configuration.
        string dir = Path.Combine(Path.GetTempPath(), "P015_" + Guid.NewGuid().ToString("N")), bin = Path.Combine(dir, "bin");
        Directory.CreateDirectory(bin);
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml"), Path.Combine(dir, "P015.xml"));
        // Connection file pointing at the copied database by relative name.
        File.WriteAllText(Path.Combine(dir, "P015.jtc"), "<JTXConnection dataFile=\"P015.xml\"/>");
        // One Jobs view whose single job panel is the workflow panel, carrying only the
        // alternate-view tool.
        File.WriteAllText(Path.Combine(bin, "jtxuiconfig.xml"), "<JTXUICONFIG><VIEWS><VIEW name='Jobs' assembly_source_type='file' assembly_source='ESRI.ArcGIS.JTXUI.dll' " +
            "view_class_name='ESRI.ArcGIS.JTXUI.JTXJobView'><CONFIGURATION><PANELS><JOB_PANELS><JOB_PANEL text='Workflow' tab_text='Workflow' " +
            "assembly_source_type='file' assembly_source='ESRI.ArcGIS.JTXUI.WorkflowCommands.dll' view_class_name='ESRI.ArcGIS.JTXUI.subpanelWorkflow' " +
            $"dock_location='right' dock_level='0'><CONFIGURATION><TOOLBAR><TOOL config='dll' assembly_source_type='file' assembly_source='ESRI.ArcGIS.JTXUI.WorkflowCommands.dll' view_class_name='{NS}WorkflowsPanelAltViewCommandClick'/>" +
            "</TOOLBAR></CONFIGURATION></JOB_PANEL></JOB_PANELS></PANELS></CONFIGURATION></VIEW></VIEWS><TOOLBARS><TOOLBAR name='MainMenu' caption='Main Menu'/></TOOLBARS></JTXUICONFIG>");
        // Writing under LocalMachine needs administrator rights; the old values are read first and
        // restored in finally.
        using (Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.LocalMachine.CreateSubKey(ESRI.ArcGIS.JTX.CommonUtilities.Constants.LOCALMACHINE_JTX_KEY))
        {
            object connPath = key.GetValue("ConnPath"), installDir = key.GetValue("InstallDir");
            key.SetValue("ConnPath", dir);
            key.SetValue("InstallDir", dir);
            try
            {
                var app = new JTXApplication(m_form, "P015");
                var main = new JTXMainControl { Dock = DockStyle.Fill };
                m_form.Controls.Add(main);
                m_form.Show();
                main.Attach(app);
                // The view's one workflow panel is assigned to m_panel, so Click works on the
                // client's panel.
                m_panel = ((IJTXJobViewPanel)app.CurrentView.ViewPanel).JobPanels.OfType<subpanelWorkflow>().Single();
                m_panel.SetJob(app.CurrentDatabase.JobManager.GetJob(1));
                Click("WorkflowsPanelAltViewCommand");
            }
            finally
            {
                // A value that was absent before is deleted; otherwise the old value is put back.
                if (connPath == null) key.DeleteValue("ConnPath", false); else key.SetValue("ConnPath", connPath);
                if (installDir == null) key.DeleteValue("InstallDir", false); else key.SetValue("InstallDir", installDir);
            }
        }
        // The alternate view's form among the open forms, disposed at the end of the using block.
        using (Form altView = Application.OpenForms.OfType<ESRI.ArcGIS.JTXUI.WorkflowCommands.WorkflowPanelAltViewForm>().Single())
        {
            ListView list = Find<ListView>(altView, "stepList");
            Assert.Equal(new[] { "Define AOI", "Edit Parcels", "Run QC", "Close Job" }, list.Items.Cast<ListViewItem>().Select(i => i.Text));
            // Row 1 is Edit Parcels, job 1's current step.
            Assert.Equal("Current", list.Items[1].SubItems[1].Text);
            // Run QC's fourth column lists the steps its paths lead to; the names are sorted
            // before comparing.
            Assert.Equal("Close Job, Edit Parcels", string.Join(", ", list.Items[2].SubItems[3].Text.Split(new[] { ", " }, StringSplitOptions.None).OrderBy(n => n)));
        }
        // The temp directory is removed only if every assertion above has passed.
        Directory.Delete(dir, true);
    }
}
