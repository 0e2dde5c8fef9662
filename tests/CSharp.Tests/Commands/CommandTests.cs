/*
 * Exercises the client's menu and toolbar commands in a shown main window on temporary XML
 * database copies. Each copy is changed by text replacement to set up one case: a second
 * administrator, versioned job tables, an unregistered user, the running user in another sample
 * user's place, and a missing point table. The constructor redirects registry values, the user's
 * saved UI configuration and two static view flags, and records undo actions that Dispose runs in
 * reverse. It also subscribes AnswerDialog to Application.Idle. Tests queue answers with Answer
 * before clicking through Menu, Click or Button. AnswerDialog then logs each modal form to
 * m_dialogs and applies the next queued answer, cancelling any form for which nothing was queued.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Resources;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// The client's commands (013), created by 014 from the TOOLBARS of jtxuiconfig.xml in the client's window (037's
/// MainForm with JTXApplication, joined as Initialize joins them once the licence is held), clicked in its menus and
/// toolbars, on a copy of the stand-in's sample database whose administrator is the user running the tests.
/// </summary>
[Collection("WinForms")]
public class CommandTests : IDisposable
{
    const BindingFlags F = BindingFlags.NonPublic | BindingFlags.Instance;
    readonly string m_dir = Path.Combine(Path.GetTempPath(), "P013_" + Guid.NewGuid().ToString("N"));
    readonly List<Action> m_restore = new List<Action>();
    /// <summary>
    /// Each modal form seen, as title, colon and message. Message boxes supply their private
    /// msgbox_text; other forms end empty, e.g. "User: ".
    /// </summary>
    readonly List<string> m_dialogs = new List<string>();
    /// <summary>
    /// Answers are applied first in, first out, one for each modal form, so tests queue them in the
    /// order the forms will show.
    /// </summary>
    readonly Queue<Action<Form>> m_answers = new Queue<Action<Form>>();
    /// <summary>
    /// The last form answered, so an Idle event raised before that form closes does not log it or
    /// answer it again.
    /// </summary>
    Form m_answered;
    MainForm m_form;
    IJTXApplication m_app;

    public CommandTests()
    {
        Directory.CreateDirectory(m_dir);
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")).Replace("\"root\"", "\"" + Environment.UserName + "\"");
        File.WriteAllText(Path.Combine(m_dir, "P013.xml"), data);
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleData.xml"), Path.Combine(m_dir, "SampleData.xml"));
        File.WriteAllText(Path.Combine(m_dir, "Second.xml"), data.Replace("Workflow Administrator", "Second Administrator"));
        // Versioned marks the jobs table as versioned, which the client refuses when switching to
        // it.
        File.WriteAllText(Path.Combine(m_dir, "Versioned.xml"), data.Replace("<JTX_JOBS oid=", "<JTX_JOBS versioned=\"true\" oid="));
        File.WriteAllText(Path.Combine(m_dir, "Other.xml"), data.Replace("\"" + Environment.UserName + "\"", "\"nobody\""));
        // Tech removes the running user and puts that user in another sample user's place, leaving
        // it without the privileges the privilege test checks.
        File.WriteAllText(Path.Combine(m_dir, "Tech.xml"), data.Replace("\"" + Environment.UserName + "\"", "\"nobody\"").Replace("\"alice\"", "\"" + Environment.UserName + "\""));
        // NoPoints drops the point table's element, so opening it fails with a table-not-found
        // error.
        File.WriteAllText(Path.Combine(m_dir, "NoPoints.xml"), data.Replace("<JTX_JOBS_POI shapeType=\"Point\"/>", ""));
        foreach (string alias in new[] { "P013", "Second", "Versioned", "Other", "Tech", "NoPoints" })
            File.WriteAllText(Path.Combine(m_dir, alias + ".jtc"), "<JTXConnection dataFile=\"" + alias + ".xml\"/>");
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", null);
        Set(Registry.CurrentUser, "Environment", "DEFAULT_JTX_DB", "P013");
        string copy = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER, "jtxuiconfig.xml");
        byte[] kept = File.Exists(copy) ? File.ReadAllBytes(copy) : null;
        File.Delete(copy);
        m_restore.Add(() => { if (kept != null) File.WriteAllBytes(copy, kept); else File.Delete(copy); });
        // The two flags are static and the View commands toggle them, so their values are restored
        // afterwards.
        bool autoFit = ConfigurationCache.AutoFitWorkflow, autoSelect = ConfigurationCache.AutoSelectCurrentStep;
        m_restore.Add(() => { ConfigurationCache.AutoFitWorkflow = autoFit; ConfigurationCache.AutoSelectCurrentStep = autoSelect; });
        ConfigurationCache.InvalidateCache();
        // A modal dialog runs its own message loop, which raises Idle, so this handler can answer
        // a dialog while the test's click is still blocked inside it.
        Application.Idle += AnswerDialog;
        Open("P013");
    }

    public void Dispose()
    {
        try
        {
            // Disposing in a try still lets the restores and the folder deletion run if the window
            // throws.
            m_form.Dispose();
        }
        finally
        {
            Application.Idle -= AnswerDialog;
            // Reverse order undoes later changes first, so a value set twice, such as InstallDir,
            // ends at its value from before the test.
            for (int i = m_restore.Count - 1; i >= 0; i--)
                m_restore[i]();
            ConfigurationCache.InvalidateCache();
            Directory.Delete(m_dir, true);
        }
    }

    void Set(RegistryKey root, string path, string name, object value)
    {
        using (RegistryKey key = root.CreateSubKey(path))
        {
            object old = key.GetValue(name);
            // The old value is captured before the write; a null old value means it was absent, so
            // the restore deletes it.
            m_restore.Add(() => { using (RegistryKey k = root.CreateSubKey(path)) if (old == null) k.DeleteValue(name, false); else k.SetValue(name, old); });
            if (value == null) key.DeleteValue(name, false); else key.SetValue(name, value);
        }
    }

    /// <summary>What Initialize does once the licence is held: the application on the database, attached to the window.</summary>
    void Open(string alias)
    {
        // Reopening disposes the previous window first; Dispose only handles the window open at
        // the end.
        m_form?.Dispose();
        m_form = new MainForm();
        m_app = new JTXApplication(m_form, alias);
        m_form.GetType().GetField("m_ipApplication", F).SetValue(m_form, m_app);
        Control.Attach(m_app);
        m_form.Show();
    }

    JTXMainControl Control => (JTXMainControl)m_form.GetType().GetField("m_jtxViewControl", F).GetValue(m_form);
    JTXDatabase Db => (JTXDatabase)m_app.CurrentDatabase;
    IJTXJob Job(int id) => Db.JobManager.GetJob(id);
    IJTXJobViewPanel View => (IJTXJobViewPanel)m_app.CurrentView.ViewPanel;
    int[] Listed => View.CurrentResults.JobIDs.ToArray();
    /// <summary>
    /// Status strip item 2 carries the status message; item 0 holds the user's display name, as
    /// ChangeTheCurrentDatabase reads it.
    /// </summary>
    string Status => ((ToolStripStatusLabel)Strips().OfType<StatusStrip>().Single().Items[2]).Text;
    IEnumerable<string> History(string column) => Db.Store.Rows("JTX_HISTORY").Select(r => (string)r.Attribute(column));
    /// <summary>
    /// Resource strings of the commands assembly, so assertions follow its wording.
    /// </summary>
    static string Text(string name) => new ResourceManager("ESRI.ArcGIS.JTXUI.Commands.Properties.Resources", typeof(ESRI.ArcGIS.JTXUI.Commands.BaseCommand).Assembly).GetString(name);
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];

    /// <summary>Each modal dialog is noted ("title: message") and answered in turn; one not expected is cancelled.</summary>
    void AnswerDialog(object sender, EventArgs e)
    {
        // LastOrDefault picks the most recently opened visible modal form, which is the innermost
        // one when dialogs nest.
        Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal && x != m_answered);
        if (f == null) return;
        m_answered = f;
        m_dialogs.Add(f.Text + ": " + f.GetType().GetField("msgbox_text", F)?.GetValue(f));
        if (m_answers.Count > 0) m_answers.Dequeue()(f);
        else f.DialogResult = DialogResult.Cancel;
    }

    void Answer(Action<Form> act) => m_answers.Enqueue(act);
    void Answer(DialogResult result) => Answer(f => f.DialogResult = result);

    /// <summary>
    /// Uses the menu item at the path (menu captions, then the command's), its menus dropped down as the user opens
    /// them; they are closed again before the item is used.
    /// </summary>
    T Menu<T>(string[] path, Func<ToolStripMenuItem, T> use)
    {
        ToolStripMenuItem item = null;
        foreach (string text in path)
        {
            item?.ShowDropDown();
            // Single throws unless exactly one item carries this text, ampersand included.
            item = (item?.DropDownItems ?? Strips().OfType<MenuStrip>().Single().Items).OfType<ToolStripMenuItem>().Single(i => i.Text == text);
        }
        // Walks up through OwnerItem from the item's parent to the top menu, closing each
        // drop-down on the way.
        for (ToolStripItem i = item.OwnerItem; i != null; i = i.OwnerItem)
            ((ToolStripMenuItem)i).HideDropDown();
        return use(item);
    }

    bool Enabled(params string[] path) => Menu(path, i => i.Enabled);
    bool Checked(params string[] path) => Menu(path, i => i.Checked);

    void Click(params string[] path) => Menu(path, i =>
    {
        // A disabled item ignores PerformClick, so the assert makes such a test fail and name the
        // menu path.
        Assert.True(i.Enabled, string.Join(" > ", path) + " is enabled");
        i.PerformClick();
        return 0;
    });

    /// <summary>
    /// Recursively collects every ToolStrip in the window's control tree; the children of a
    /// ToolStrip are not searched.
    /// </summary>
    IEnumerable<ToolStrip> Strips(Control c = null) => (c ?? m_form).Controls.Cast<Control>().SelectMany(x => x is ToolStrip t ? new[] { t } : Strips(x));

    /// <summary>The client's timed refresh of its toolbars' state.</summary>
    void Tick() => typeof(JTXMainControl).GetMethod("m_toolTimer_Tick", F).Invoke(Control, new object[] { null, EventArgs.Empty });

    /// <summary>A toolbar button after the client's refresh of the toolbars.</summary>
    ToolStripItem Button(string text)
    {
        Tick();
        // The first matching item on any strip other than the menu bar.
        return Strips().Where(s => !(s is MenuStrip)).SelectMany(s => s.Items.Cast<ToolStripItem>()).First(i => i.Text == text);
    }

    /// <summary>The jobs listed in the Jobs view, as a query of their IDs shows them, and selected in its list.</summary>
    void Select(params int[] ids)
    {
        IJTXQuery query = Db.CreateQuery();
        query.FieldNames = "JOB_ID,JOB_ID,JOB_NAME";
        query.WhereClause = "JOB_ID IN (" + string.Join(",", ids) + ")";
        // Replaces the view's results with just these jobs.
        View.SetJobResults(new JTXQueryResults(m_app) { XML = query.EvaluateXML() });
        UltraGrid grid = (UltraGrid)View.JobResultsPanels[0].GetType().GetField("m_jobQueryGrid", F).GetValue(View.JobResultsPanels[0]);
        // Clearing and then selecting every row makes the selection exactly the listed jobs. The
        // assert compares with the IDs sorted, so callers pass them in ascending order.
        grid.Selected.Rows.Clear();
        foreach (UltraGridRow row in grid.Rows)
            row.Selected = true;
        Assert.Equal(ids, View.SelectedJobs.Select(j => j.ID).OrderBy(i => i));
    }

    /// <summary>Answers a file dialog with the path, as the user types it and saves.</summary>
    static void SaveAs(Form f, string path)
    {
        // The file name box is the plain ComboBox whose style allows typing; the exact type check
        // skips derived combo box types.
        f.Controls.OfType<ComboBox>().First(c => c.GetType() == typeof(ComboBox) && c.DropDownStyle == ComboBoxStyle.DropDown).Text = path;
        f.Controls.OfType<Button>().First(b => b.Text == "Save").PerformClick();
    }

    [Fact]
    public void CreateJobsAndAChildJob()
    {
        // Queued before the click: the new-job dialog gets the second job type and two copies.
        Answer(f =>
        {
            Find<JobTypeTree>(f, "jobTypeTree").SelectJobType(((IJTXConfiguration)Db.ConfigurationManager).JobTypes[1]);
            Find<NumericUpDown>(f, "numJobs").Value = 2;
            Find<Button>(f, "ok").PerformClick();
        });
        Click("&File", "&New Job...");
        // New jobs continue after the sample's IDs, here 4 and 5.
        Assert.Equal(new[] { 4, 5 }, Listed);
        Assert.Equal("Field Survey", Job(4).JobType.Name);
        Assert.Equal("Created", Job(5).Status.Name);
        // The comparison covers every JTX_HISTORY row, so the copy starts with no history and each
        // created job adds exactly one row.
        Assert.Equal(new[] { "Job created", "Job created" }, History("MESSAGE"));

        Select(2);
        Answer(f =>
        {
            Find<JobTypeTree>(f, "jobTypeTree").SelectJobType(Job(1).JobType);
            Find<Button>(f, "ok").PerformClick();
        });
        Click("&File", "New C&hild Job...");
        Assert.Equal(new[] { 6 }, Listed);
        // The child links to the job that was selected when the command ran.
        Assert.Equal(2, Job(6).ParentJob);
        Assert.Equal(string.Format(Text("JobCreated"), 6), Status);
    }

    /// <summary>A new job has a record in its job type's one-to-one extended property table, edited in its panel and saved.</summary>
    [Fact]
    public void ANewJobsExtendedPropertiesAreEditedAndSaved()
    {
        Answer(f =>
        {
            Find<JobTypeTree>(f, "jobTypeTree").SelectJobType(Job(1).JobType);
            Find<Button>(f, "ok").PerformClick();
        });
        Click("&File", "&New Job...");
        // The panel's tab must be selected before editing; the loop climbs from the extended
        // properties panel to the TabPage holding it.
        Control panel = View.JobPanels.OfType<Control>().Single(p => p.GetType().Name == "subpanelExProperties"), page = panel;
        while (!(page is TabPage)) page = page.Parent;
        ((TabControl)page.Parent).SelectedTab = (TabPage)page;
        // The value box is found through its label reading OWNER, in the same parent row.
        Find<TextBox>(panel.Controls.Find("lblPropertyName", true).Single(l => l.Text == "OWNER").Parent, "txtBoxValue").Text = "A. Lopez";
        Click("&File", "Save &All");
        // The value is read back from the job's record container, not from the panel, which shows
        // that Save All stored it.
        Assert.Equal("A. Lopez", ((IJTXAuxProperties)Job(4)).GetRecordContainer("PARCEL_INFO").GetRecords()[0].get_Data(1));
    }

    [Fact]
    public void CloneAJob()
    {
        Select(1);
        Answer(f =>
        {
            Find<TextBox>(f, "textNumCopies").Text = "2";
            Find<Button>(f, "CmdOK").PerformClick();
        });
        Click("&File", "C&lone Job...");
        // Only the clone form shows; the list shows the clones, each with the job's workflow and extended property record,
        // and the panels show the first.
        Assert.Single(m_dialogs);
        Assert.Equal(new[] { 4, 5 }, Listed);
        var source = (IJTXWorkflowConfiguration)Job(1);
        // Single requires the source job to have exactly one current step, and every clone must
        // have the same one.
        int current = ((IJTXWorkflowExecution)source).GetCurrentSteps().Single();
        foreach (var clone in Listed.Select(id => (IJTXWorkflowConfiguration)Job(id)))
            Assert.Equal(new object[] { Job(1).JobType.ID, source.GetAllSteps(), source.Layout, new[] { current }, "12-044" },
                new object[] { ((IJTXJob)clone).JobType.ID, clone.GetAllSteps(), clone.Layout, ((IJTXWorkflowExecution)clone).GetCurrentSteps(),
                    ((IJTXAuxProperties)clone).GetRecordContainer("PARCEL_INFO").GetRecords()[0].get_Data(0) });
        // StartsWith allows extra text after the step name in the label.
        Assert.StartsWith(((IJTXStepType)source.GetStep(current)).Name, Find<Label>(m_form, "label_currentStepValue").Text);
    }

    [Fact]
    public void CloseReopenAndRecreateTheWorkflowOfAJob()
    {
        Select(2);
        // Yes confirms the close prompt.
        Answer(DialogResult.Yes);
        Click("&Job", "&Close Jobs");
        Assert.Equal(jtxJobStage.jtxJobStageClosed, Job(2).Stage);
        Assert.Equal("Closed", Job(2).Status.Name);
        Assert.Equal(Text("JobClosed"), Status);
        // Once the selected job is closed, Close Jobs is disabled.
        Assert.False(Enabled("&Job", "&Close Jobs"));

        Click("&Job", "Re&open Closed Job");
        Assert.Equal(jtxJobStage.jtxJobStageWorking, Job(2).Stage);
        Assert.Equal("Working", Job(2).Status.Name);

        // Recreating a workflow needs the job assigned to the running user (otherwise a warning
        // shows, as RefusedActionsShowTheirMessage checks), so job 1 is assigned first.
        Db.Store.Rows("JTX_JOBS").First().SetAttributeValue("ASSIGNED_TO", Environment.UserName);
        Select(1);
        Answer(DialogResult.Yes);
        Click("&Job", "Recreate &Workflow");
        // The recreated workflow restarts at step 1 with 0 percent complete.
        Assert.Equal(new[] { 1 }, ((IJTXWorkflowExecution)Job(1)).GetCurrentSteps());
        Assert.Equal(0, ((IJTXJob2)Job(1)).PercentageComplete);
        Assert.Contains(Text("RecreateWorkflowComment"), History("COMMENTS"));
    }

    [Fact]
    public void AssignJobsToAGroup()
    {
        // The last job, 3, is set to completed so that the assignment leaves it out.
        Db.Store.Rows("JTX_JOBS").Last().SetAttributeValue("STAGE", (int)jtxJobStage.jtxJobStageCompleted);
        Select(1, 2, 3);
        Answer(f =>
        {
            AssignmentControl assignment = Find<AssignmentControl>(f, "assignmentControl");
            assignment.AssignedType = jtxAssignmentType.jtxAssignmentTypeGroup;
            assignment.AssignedTo = "Technicians";
            Find<Button>(f, "button_okay").PerformClick();
        });
        Click("&Job", "&Assign Jobs...");
        // Jobs 1 and 2 move to the group; job 3 keeps its earlier assignee.
        Assert.Equal(new[] { "Technicians", "Technicians", "bob" }, new[] { Job(1), Job(2), Job(3) }.Select(j => j.AssignedTo));
        Assert.Equal(jtxAssignmentType.jtxAssignmentTypeGroup, Job(1).AssignedType);
        // Each change of assignee is logged; the completed job is not assigned, which the last message says.
        Assert.Contains(Db.Store.Rows("JTX_HISTORY"), r => (string)r.Attribute("JOB_ID") == "1" && (string)r.Attribute("ACTIVITY_TYPE_ID") == "13");
        // The refusal box has an empty title, hence the leading colon.
        Assert.Equal(": " + Text("UnableToUpdate"), m_dialogs.Last());
    }

    [Fact]
    public void ExportJobsToAFile()
    {
        Select(1, 3);
        string file = Path.Combine(m_dir, "jobs.xml");
        // Two answers in order: the save dialog gets the path, then the completion message is
        // confirmed.
        Answer(f => SaveAs(f, file));
        Answer(DialogResult.OK);
        Click("&File", "Export &Jobs...");
        Assert.Equal(new[] { "Parcel split", "Parcel split (review)" }, System.Xml.Linq.XDocument.Load(file).Descendants("Job").Select(j => (string)j.Attribute("JOB_NAME")));
        Assert.EndsWith(": " + Text("ExportCompleted"), m_dialogs.Last());
    }

    [Fact]
    public void SaveResultsWritesTheResultsList()
    {
        Select(1, 3);
        string file = Path.Combine(m_dir, "results.csv");
        Answer(f => SaveAs(f, file));
        Click("&File", "Save &Results...");
        Assert.Contains("Parcel split (review)", File.ReadAllText(file));
    }

    [Fact]
    public void FindJobsAndRefreshTheResults()
    {
        Answer(f =>
        {
            ((ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFilterControl)f.Controls.Find("queryFilterControl", true)[0]).SQL = "JTX_JOBS.ASSIGNED_TO = 'alice'";
            Find<Button>(f, "ok").PerformClick();
        });
        Click("&Job", "&Find Jobs...");
        Assert.Equal(new[] { 1 }, Listed);
        Assert.Equal(string.Format(Text("NumJobsFound"), 1), Status);

        // Job 3 is reassigned directly in the store. Refresh must run the find query again, not
        // repeat the Select(2) listing.
        Db.Store.Rows("JTX_JOBS").Last().SetAttributeValue("ASSIGNED_TO", "alice");
        Select(2);
        Click("&Job", "&Refresh");
        Assert.Equal(new[] { 1, 3 }, Listed);
    }

    [Fact]
    public void SearchJobsFromTheToolbar()
    {
        ToolStripTextBox box = Strips().SelectMany(t => t.Items.OfType<ToolStripTextBox>()).Single(t => t.ToolTipText == Text("CaptionSearchJobs"));
        // A zero width would mean that the box is laid out hidden.
        Assert.NotEqual(0, box.Width);
        box.Text = "parcel";
        // Return runs the search; the lowercase text still finds jobs 1 and 3, whose names begin
        // with Parcel.
        typeof(ToolStripTextBox).GetMethod("OnKeyDown", F).Invoke(box, new object[] { new KeyEventArgs(Keys.Return) });
        Assert.Equal(new[] { 1, 3 }, Listed);
        Assert.Equal(string.Format(Text("NumJobsFound"), 2), Status);
    }

    [Fact]
    public void ShowChildJobsAndDependentJobs()
    {
        Select(1);
        Click("&Job", "Show C&hild Jobs");
        Assert.Equal(new[] { 3 }, Listed);

        Select(2);
        Click("&Job", "Find &Dependent Jobs");
        Assert.Equal(new[] { 3 }, Listed);
    }

    /// <summary>With a second Jobs view configured, the job commands act on the view that the user turned to.</summary>
    [Fact]
    public void JobCommandsActOnTheJobViewShown()
    {
        // The program's UI configuration is copied with its first VIEW duplicated as Jobs 2 and
        // saved under a bin folder that InstallDir then points to, so the reopened window has two
        // job views.
        var config = System.Xml.Linq.XDocument.Load(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "jtxuiconfig.xml"));
        System.Xml.Linq.XElement jobs = config.Root.Element("VIEWS").Element("VIEW");
        // Adding an element that already has a parent inserts a copy, so NextNode is the
        // duplicate.
        jobs.AddAfterSelf(jobs);
        ((System.Xml.Linq.XElement)jobs.NextNode).SetAttributeValue("name", "Jobs 2");
        config.Save(Path.Combine(Directory.CreateDirectory(Path.Combine(m_dir, "bin")).FullName, "jtxuiconfig.xml"));
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", m_dir);
        Open("P013");
        Select(1);
        Assert.True(Enabled("&Job", "&Assign Jobs...") && Enabled("&Job", "Find &Dependent Jobs"));
        var bar = (Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar)typeof(JTXMainControl).GetField("m_explorerBar", F).GetValue(Control);
        bar.Controls.OfType<ToolStrip>().Single().Items.Cast<ToolStripItem>().Single(i => i.Text == "Jobs 2").PerformClick();
        // Job 2 is selected in Jobs 2, while job 1 stays selected in the first view.
        Select(2);
        // The assignment form opens on the group of the job selected there.
        Answer(f => { Find<AssignmentControl>(f, "assignmentControl").AssignedTo = "Administrators"; Find<Button>(f, "button_okay").PerformClick(); });
        Click("&Job", "&Assign Jobs...");
        // Only job 2 changes; job 1, selected in the view not shown, keeps its assignee.
        Assert.Equal(new[] { "alice", "Administrators" }, new[] { Job(1).AssignedTo, Job(2).AssignedTo });
        Click("&Job", "Find &Dependent Jobs");
        Assert.Equal(new[] { 3 }, Listed);
    }

    [Fact]
    public void SaveAndSaveAllTheEditedJobWhileUndoAndRedoFollowThePanel()
    {
        Select(1);
        subpanelProperties properties = View.JobPanels.OfType<subpanelProperties>().Single();
        TextBox name = Find<TextBox>(properties, "textBox_jobName");
        name.Focus();
        // Focusing the name box makes the properties panel the current job panel, which Save acts
        // on.
        Assert.Same(properties, View.CurrentJobPanel);
        // Nothing has been edited yet, so Save stays disabled after the refresh.
        Assert.False(Button("&Save").Enabled);
        name.Text = "Parcel merge";
        Button("&Save").PerformClick();
        Assert.Equal("Parcel merge", Job(1).Name);

        name.Text = "Parcel merge 2";
        Click("&File", "Save &All");
        Assert.Equal("Parcel merge 2", Job(1).Name);
        // Saving all clears the undo and redo history.
        Assert.False(Enabled("&Edit", "&Undo"));
        Assert.False(Enabled("&Edit", "&Redo"));
    }

    [Fact]
    public void CheckAndRunTheCurrentStepFromTheWorkflowToolbar()
    {
        Db.Store.Rows("JTX_JOBS").First().SetAttributeValue("ASSIGNED_TO", Environment.UserName);
        Select(1);
        // The workflow toolbar is the two-item strip whose first item still shows the general
        // check-off caption.
        ToolStrip workflow = Strips().Single(s => s.Items.Count == 2 && s.Items[0].Text == Text("CaptionCheckOffCurrentStep"));
        // Two refreshes are needed before the caption names the current step.
        Tick();
        Tick();
        Assert.Equal(Text("Complete2") + "Edit Parcels" + Text("Elipse"), workflow.Items[0].Text);
        workflow.Items[0].PerformClick();
        // Checking off moves job 1 from step 2 to step 3; the second button then moves it on to
        // step 4.
        Assert.Equal(new[] { 3 }, ((IJTXWorkflowExecution)Job(1)).GetCurrentSteps());
        Tick();
        workflow.Items[1].PerformClick();
        Assert.Equal(new[] { 4 }, ((IJTXWorkflowExecution)Job(1)).GetCurrentSteps());
    }

    [Fact]
    public void ToggleAutoFitAndAutoSelect()
    {
        // Both flags start false, so the effect of each click is known.
        ConfigurationCache.AutoFitWorkflow = ConfigurationCache.AutoSelectCurrentStep = false;
        Click("&View", "Auto &Fit Workflow");
        Assert.True(ConfigurationCache.AutoFitWorkflow);
        Assert.True(Checked("&View", "Auto &Fit Workflow"));
        Click("&View", "Auto &Select Current Step");
        // A second click toggles the flag back to false.
        Click("&View", "Auto &Select Current Step");
        Assert.False(ConfigurationCache.AutoSelectCurrentStep);
    }

    [Fact]
    public void HideAndShowAPaneOfTheView()
    {
        IJTXSubViewControlPane pane = ((IJTXDockableWindowView)View).Areas.SelectMany(a => a.Panes).OfType<IJTXSubViewControlPane>().Single(p => p.Text == "Workflow");
        Click("&View", "&Panes", "Workflow");
        Assert.False(pane.Visible);
        Assert.False(Checked("&View", "&Panes", "Workflow"));
        Click("&View", "&Panes", "Workflow");
        Assert.True(pane.Visible);
    }

    [Fact]
    public void ChangeTheCurrentDatabase()
    {
        Click("&File", "Change &Database", "Second");
        Assert.Equal("Second", m_app.CurrentDatabase.Alias);
        Assert.Equal("Second Administrator", ((ToolStripStatusLabel)Strips().OfType<StatusStrip>().Single().Items[0]).Text);
        Assert.True(Checked("&File", "Change &Database", "Second"));
    }

    [Fact]
    public void UpdateTheUsersInformation()
    {
        Answer(f =>
        {
            Find<TextBox>(f, "txtEmail").Text = "me@example.com";
            Find<Button>(f, "cmdOK").PerformClick();
        });
        Click("&Tools", "Update &User Information...");
        Assert.Equal("me@example.com", ConfigurationCache.GetCurrentJTXUser().Email);
    }

    [Fact]
    public void SubscribeTheUsersAddressToNotifications()
    {
        // The user gets an address first; without one, the command prompts for it instead, as
        // RefusedActionsShowTheirMessage shows.
        Db.Store.Find("Users", "name", Environment.UserName).SetAttributeValue("email", "me@example.com");
        Answer(f =>
        {
            foreach (string list in new[] { "lstJobNotifications", "lstSpatNotifications" })
                ((ListView)f.Controls.Find(list, true)[0]).Items.Cast<ListViewItem>().First(i => i.Text != "JobAssigned").Checked = true;
            Find<Button>(f, "cmdOK").PerformClick();
        });
        Click("&Job", "&Subscribe to Notifications...");
        Assert.Equal(new[] { "me@example.com" }, Db.Store.Rows("NotificationSubscribers").Where(r => (string)r.Attribute("type") == "JobClosed").Select(r => (string)r.Attribute("email")));
        Assert.Equal("me@example.com", (string)Db.Store.Rows("JTX_SPAT_NOTIF_RULES").Single().Attribute("SUBSCRIBERS"));
    }

    [Fact]
    public void ExportTransactionsToOneFileOrOneFilePerTransaction()
    {
        string file = Path.Combine(m_dir, "all.xml");
        Answer(DialogResult.OK);
        Answer(f =>
        {
            Find<TextBox>(f, "textBox_filePath").Text = file;
            Find<Button>(f, "button_okay").PerformClick();
        });
        Click("&File", "Export &Transactions...");
        Assert.Equal(new[] { "1", "2" }, System.Xml.Linq.XDocument.Load(file).Root.Elements().Select(t => (string)t.Attribute("ID")));

        Answer(DialogResult.OK);
        Answer(f =>
        {
            Find<RadioButton>(f, "radioButton_perTrans").Checked = true;
            Find<TextBox>(f, "textBox_query").Text = "JOB_ID = 2";
            Find<TextBox>(f, "textBox_folderPath").Text = m_dir;
            Find<Button>(f, "button_okay").PerformClick();
        });
        Click("&File", "Export &Transactions...");
        Assert.Equal(new[] { "JTX2.xml" }, Directory.GetFiles(m_dir, "JTX*.xml").Select(Path.GetFileName));
    }

    [Fact]
    public void HelpContentsAboutAndExit()
    {
        string viewer = Path.Combine(m_dir, "viewer.sh"), shown = Path.Combine(m_dir, "shown.txt");
        // A shell script set as Mono's help viewer writes the path it is given to a file, so the
        // test can see what help opened.
        File.WriteAllText(viewer, "#!/bin/sh\necho \"$1\" > " + shown + "\n");
        System.Diagnostics.Process.Start("chmod", "+x " + viewer).WaitForExit();
        string old = Environment.GetEnvironmentVariable("MONO_HELP_VIEWER");
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer);
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", m_dir);
        // Mono's help reads the viewer on a thread of its own: the variable stays until the viewer has run.
        try
        {
            Click("&Help", "&Help Contents");
            // Waits at most 50 × 100 ms, five seconds, for the viewer to write its file.
            for (int i = 0; i < 50 && !File.Exists(shown); i++) System.Threading.Thread.Sleep(100);
        }
        finally { Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", old); }
        // Help opens Help/WorkflowManager.chm under the folder that InstallDir names.
        Assert.Equal(Path.Combine(m_dir, "Help", "WorkflowManager.chm"), File.ReadAllText(shown).Trim());

        string version = null;
        Answer(f => { version = Find<Label>(f, "lblVersion").Text; f.DialogResult = DialogResult.OK; });
        Click("&Help", "&About...");
        Assert.Equal(Application.ProductName + " " + Application.ProductVersion, version);

        bool shutdown = false;
        // The window's own shutdown handler is removed, so Exit only sets the flag.
        Control.OnApplicationShutdown -= (OnApplicationShutdownEventHandler)Delegate.CreateDelegate(typeof(OnApplicationShutdownEventHandler), m_form, "m_jtxViewControl_OnApplicationShutdown");
        Control.OnApplicationShutdown += e => shutdown = true;
        Click("&File", "E&xit");
        Assert.True(shutdown);
    }

    [Fact]
    public void ADataWorkspaceLoginIsSetForTheCurrentUser()
    {
        Db.Store.Find("DataWorkspaces", "id", "data1").SetAttributeValue("individualLogins", "true");
        // The first dialog picks the first workspace, and the second supplies the login for it.
        Answer(f => { Find<ListBox>(f, "lstWorkspaces").SelectedIndex = 0; f.DialogResult = DialogResult.OK; });
        Answer(f => { Find<TextBox>(f, "txtUsername").Text = "gisuser"; Find<TextBox>(f, "txtPassword").Text = "secret"; Find<Button>(f, "cmdOK").PerformClick(); });
        Click("&File", "Set Data Workspace &Login...");
        IJTXWorkspaceConfiguration workspace = new JTXDatabaseConnectionManagerClass().GetConnection("P013").get_DataWorkspace(0);
        // Exactly one login of the workspace must belong to the running user.
        Assert.Equal("gisuser", Enumerable.Range(0, workspace.LoginCount).Select(workspace.get_Login).Single(l => l.JTXUserName == Environment.UserName).UserName);
    }

    [Fact]
    public void ActionsThatNeedAPrivilegeAreDisabledWithoutIt()
    {
        Open("Tech");
        Select(2);
        foreach (string[] command in new[] { new[] { "&Job", "&Assign Jobs..." }, new[] { "&Job", "Recreate &Workflow" }, new[] { "&File", "Export &Jobs..." },
            new[] { "&File", "Export &Transactions..." }, new[] { "&File", "Set Data Workspace &Login..." } })
            Assert.False(Enabled(command), string.Join(" > ", command));
        Assert.True(Enabled("&Job", "&Close Jobs"));
        // Job 2 is closed directly, not from the menu; Reopen then stays disabled for this user.
        Job(2).Close();
        Assert.False(Enabled("&Job", "Re&open Closed Job"));
    }

    [Fact]
    public void RefusedActionsShowTheirMessage()
    {
        IJTXJob job = Job(2);
        ((IJTXJobHolds)job).AddHold(((IJTXConfiguration)Db.ConfigurationManager).HoldTypes[0], "");
        Select(2);
        Answer(DialogResult.OK);
        Click("&Job", "&Close Jobs");
        Assert.Equal(Text("Error") + ": " + Text("UnableCloseJob"), m_dialogs.Last());
        Assert.NotEqual(jtxJobStage.jtxJobStageClosed, job.Stage);
        Assert.NotEqual(Text("JobClosed"), Status);

        Click("&Job", "Show C&hild Jobs");
        Assert.Equal(": " + Text("NoChildJobs"), m_dialogs.Last());

        Select(1);
        // Yes answers the confirmation, and OK the warning that follows.
        Answer(DialogResult.Yes);
        Answer(DialogResult.OK);
        Click("&Job", "Recreate &Workflow");
        Assert.Equal(Text("Warning") + ": " + Text("RecreateWorkflowNotAssigned"), m_dialogs.Last());
        // Job 1 stays on step 2 because it is not assigned to the running user.
        Assert.Equal(new[] { 2 }, ((IJTXWorkflowExecution)Job(1)).GetCurrentSteps());

        // Three boxes in turn: the prompt to set an address, the user information form
        // (cancelled), then the error.
        Answer(DialogResult.OK);
        Answer(DialogResult.Cancel);
        Answer(DialogResult.OK);
        Click("&Job", "&Subscribe to Notifications...");
        Assert.Equal(new[] { ": " + Text("PromptSetEmail"), "User: ", Text("Error") + ": " + Text("EmailNotSet") }, m_dialogs.Skip(m_dialogs.Count - 3));
    }

    [Fact]
    public void ADatabaseWithVersionedSystemTablesOrWithoutTheUserIsRefused()
    {
        // A database that lacks a system table is refused with the error of opening it.
        Click("&File", "Change &Database", "NoPoints");
        // The error is the store's own message, shown under an empty title.
        Assert.Equal(": Table not found: JTX_JOBS_POI", m_dialogs.Last());
        Click("&File", "Change &Database", "Versioned");
        Assert.Equal(Text("Error") + ": " + Text("SystemTablesVersioned"), m_dialogs.Last());
        Click("&File", "Change &Database", "Other");
        Assert.Equal(Text("Error") + ": " + string.Format(Text("UserNotRegistered2"), "Other"), m_dialogs.Last());
        // After the three refusals the client stays on P013, both in the application and as the
        // connection manager's active database.
        Assert.Equal("P013", m_app.CurrentDatabase.Alias);
        Assert.Equal("P013", new JTXDatabaseConnectionManagerClass().ActiveDatabaseName);
    }
}
