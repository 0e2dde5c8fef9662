/*
 * Exercises shared dialogs and controls of the client, among them the query builder, step type and
 * argument editors, job cloning, logins and the token builder, each against a fresh copy of a
 * sample database. Db copies SampleDatabase.xml to a temp file with a unique name and fills the
 * configuration cache, so each test changes only its own copy. Modal dialogs are driven by
 * OnDialog, which must be hooked before the call that shows the dialog, because ShowDialog blocks
 * until the dialog closes. WithValue, and Edit through it, set an HKLM value only for the span of
 * a call and put the old value back afterwards.
 */
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.QueryBuilder;
using ESRI.ArcGIS.JTXUI.StepEditorForms;
using ESRI.ArcGIS.PublishToArcGISOnline.Forms;
using Infragistics.Win.UltraWinGrid;
using Microsoft.Win32;
using Xunit;

/// <summary>The jobs of 011 (shared UI of the desktop client and configuration manager) on the stand-in's sample database.</summary>
[Collection("WinForms")]
public class UICoreTests
{
    /// <summary>A fresh copy of the sample database, with its cache filled as the client does on start.</summary>
    static JTXDatabase Db()
    {
        // The GUID name keeps each copy apart, so no test changes the sample beside the tests or
        // another test's copy.
        string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".xml");
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml"), file);
        var db = new JTXDatabase("Sample", new JTXDataStore(file));
        // The cache is filled before the database is handed to any form.
        ConfigurationCache.InitializeCache(db);
        return db;
    }

    /// <summary>
    /// Searches every descendant; if no control has the name, [0] throws IndexOutOfRangeException,
    /// and a control of another type makes the cast throw.
    /// </summary>
    static T Find<T>(Control form, string name) where T : Control => (T)form.Controls.Find(name, true)[0];

    /// <summary>Runs the action on the modal dialog of type T once it is shown.</summary>
    static void OnDialog<T>(Action<T> act, Func<T, bool> which = null) where T : Form
    {
        // Declared before it is assigned so the lambda can unhook itself.
        EventHandler h = null;
        h = (s, e) =>
        {
            // Idle fires again and again while the modal loop waits; until a visible form of type
            // T that also passes which appears, the handler returns and stays hooked.
            T f = Application.OpenForms.OfType<T>().FirstOrDefault(x => x.Visible && (which == null || which(x)));
            if (f == null) return;
            // Unhooked before act runs, so act can hook another OnDialog or show further dialogs
            // without this handler firing again.
            Application.Idle -= h;
            act(f);
            // If act's clicks left the form open, it is closed so that the blocked ShowDialog
            // returns.
            if (f.Visible) f.Close();
        };
        Application.Idle += h;
    }

    [Fact]
    public void QueryBuilderStoresTheChosenFieldsAndFilterAndTheQueryRuns()
    {
        var db = Db();
        // The new query is stored in the first subfolder of the public queries.
        IJTXJobQueryContainer folder = db.ConfigurationManager.GetPublicQueryContainer().SubContainers[0];
        using (var form = new JobQueryForm(db, folder))
        {
            form.Show();
            Find<TextBox>(form, "textBox_queryName").Text = "Alice's jobs";
            // The fields are given as a comma list, and the same string is read back later from
            // the stored query.
            Find<QueryFieldChooserControl>(form, "queryFieldChooserControl").LoadFieldsFromString("", "JTX_JOBS.JOB_ID,JTX_JOBS.JOB_NAME");
            Find<QueryFilterControl>(form, "queryFilterControl").SQL = "JTX_JOBS.ASSIGNED_TO = 'alice'";
            Find<Button>(form, "button_okay").PerformClick();
            Assert.Equal(DialogResult.OK, form.DialogResult);
        }
        IJTXJobQuery query = Enumerable.Range(0, folder.Queries.Count).Select(i => folder.Queries[i]).Single(q => q.Name == "Alice's jobs");
        Assert.Equal("JTX_JOBS.JOB_ID,JTX_JOBS.JOB_NAME", query.FieldNames);
        Assert.Equal("JTX_JOBS.ASSIGNED_TO = 'alice'", query.WhereClause);
        // Run on the stored query, the filter on alice matches only job 1 of the sample.
        Assert.Equal(new[] { 1 }, new JTXQueryResults(null, query).JobIDs);
    }

    [Fact]
    public void AFilterRowAddedByAClickCountsOnceAValueIsEnteredInIt()
    {
        var db = Db();
        using (var form = new JobQueryForm(db, db.ConfigurationManager.GetPublicQueryContainer()))
        {
            form.Show();
            var filter = Find<QueryFilterControl>(form, "queryFilterControl");
            ((TabControl)filter.Parent.Parent).SelectedTab = (TabPage)filter.Parent;
            filter.SQL = "JTX_JOBS.ASSIGNED_TO = 'alice'";
            var grid = Find<UltraGrid>(filter, "ultraGrid_inputFilter");
            typeof(UltraGrid).GetMethod("OnMouseDown", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(grid, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 5, grid.Height - 5, 0) });
            // The new empty row adds nothing to the clause.
            Assert.Equal("JTX_JOBS.ASSIGNED_TO = 'alice'", filter.SQL);
            grid.ActiveRow.Cells["Field"].Value = "Jobs.Job Name";
            grid.ActiveRow.Cells["Operator"].Value = "=";
            grid.ActiveRow.Cells["Value"].Value = "Parcel split";
            // Once field, operator and value are set, the row's condition is joined to the first
            // with AND.
            Assert.Equal("JTX_JOBS.ASSIGNED_TO = 'alice' AND JTX_JOBS.JOB_NAME = 'Parcel split'", filter.SQL);
        }
    }

    /// <summary>An apostrophe typed in a value is doubled in the clause, and shows once when the clause is loaded again.</summary>
    [Fact]
    public void AFilterValueWithAnApostropheGivesAValidClauseAndLoadsBackAsTyped()
    {
        var db = Db();
        using (var form = new JobQueryForm(db, db.ConfigurationManager.GetPublicQueryContainer()))
        {
            form.Show();
            var filter = Find<QueryFilterControl>(form, "queryFilterControl");
            filter.SQL = "JTX_JOBS.JOB_NAME = 'Parcel split'";
            var grid = Find<UltraGrid>(filter, "ultraGrid_inputFilter");
            // Editing row 0's value rebuilds the clause from the grid.
            grid.Rows[0].Cells["Value"].Value = "O'Brien parcel";
            Assert.Equal("JTX_JOBS.JOB_NAME = 'O''Brien parcel'", filter.SQL);
            // Assigning the clause to itself reloads the grid from the text, completing the round
            // trip.
            filter.SQL = filter.SQL;
            Assert.Equal("O'Brien parcel", grid.Rows[0].Cells["Value"].Value);
        }
    }

    [Fact]
    public void TheSqlTabShowsItsControlsWithinThePageAndListsTheTables()
    {
        var db = Db();
        using (var form = new JobQueryForm(db, db.ConfigurationManager.GetPublicQueryContainer()))
        {
            form.Show();
            Find<Button>(form, "button_switchToSQL").PerformClick();
            var sql = Find<QueryBuilderControl>(form, "querySQLControl");
            // Lets pending layout run before the bounds are read.
            Application.DoEvents();
            // Checks the direct children, and the children of each GroupBox, against their
            // parent's client area; a failure message names the control and its parent.
            foreach (Control c in sql.Controls.Cast<Control>().Concat(sql.Controls.OfType<GroupBox>().SelectMany(g => g.Controls.Cast<Control>())))
                Assert.True(c.Parent.ClientRectangle.Contains(c.Bounds), c.Name + " lies within " + c.Parent.Name);
            Assert.Contains("JTX_JOBS", Find<ListBox>(sql, "ltbTables").Items.Cast<string>());
        }
    }

    [Fact]
    public void StepTypeEditorAddsAnExecutableStepType()
    {
        var db = Db();
        // The script is hooked before AddStepType shows the dialog modally.
        OnDialog<frmStepType>(f =>
        {
            Find<TextBox>(f, "txtName").Text = "Run report";
            Find<RadioButton>(f, "radioButton_executable").Checked = true;
            Find<TextBox>(f, "textBox_program").Text = "report.exe";
            Find<TextBox>(f, "textBox_arguments").Text = "/job:[JOB:ID]";
            Find<Button>(f, "cmdOK").PerformClick();
        });
        // Passing null to AddStepType opens the editor; its result is read as IJTXStepType2 to
        // reach the execution type and program.
        IJTXStepType added = new frmStepType(db).AddStepType(null);
        var step = (IJTXStepType2)added;
        Assert.Equal("Run report", step.Name);
        Assert.Equal(jtxExecutionType.jtxExecProgram, step.ExecutionType);
        Assert.Equal("report.exe", step.ProgramCalled);
    }

    [Fact]
    public void ExtendedPropertiesArgumentEditorReturnsTheCheckedFields()
    {
        var db = Db();
        OnDialog<ExtPropsArgEditor>(f =>
        {
            TreeView tree = Find<TreeView>(f, "tvwExProps");
            // The first root's second child is the field checked, and the result must name
            // PARCEL_INFO.OWNER.
            tree.Nodes[0].Nodes[1].Checked = true;
            Find<Button>(f, "cmdOK").PerformClick();
        });
        new ExtPropsArgEditor(db).ShowDialog(new object[0], out object[] args);
        Assert.Contains(args, a => a.ToString().Contains("PARCEL_INFO.OWNER"));
    }

    /// <summary>A related table with no field but its key is a table node without fields: checked, it gives no property.</summary>
    [Fact]
    public void ExtendedPropertiesArgumentEditorGivesNoPropertyForACheckedTableWithoutFields()
    {
        var db = Db();
        ((IJTXConfigurationEdit2)db.ConfigurationManager).AddTableRelationship("PARCEL_SKETCH", "JOB_ID");
        OnDialog<ExtPropsArgEditor>(f =>
        {
            TreeView tree = Find<TreeView>(f, "tvwExProps");
            tree.Nodes[0].Nodes[1].Checked = true;
            // Ticking that table as well must add nothing, so the result stays the one OWNER
            // property.
            tree.Nodes[1].Checked = true;
            Find<Button>(f, "cmdOK").PerformClick();
        });
        Assert.Equal(DialogResult.OK, new ExtPropsArgEditor(db).ShowDialog(new object[0], out object[] args));
        Assert.Equal(new object[] { "/Property:PARCEL_INFO.OWNER" }, args);
    }

    [Fact]
    public void LaunchGPToolEditorReturnsTheToolboxTyped()
    {
        var db = Db();
        OnDialog<LaunchGPToolArgEditor>(f =>
        {
            // A toolbox path typed in is chosen instead of a system toolbox.
            Find<RadioButton>(f, "rdoToolbox").Checked = true;
            Find<TextBox>(f, "txtToolbox").Text = "/data/Tools.tbx";
            Find<Button>(f, "cmdOK").PerformClick();
        });
        new LaunchGPToolArgEditor(db).ShowDialog(new object[0], out object[] args);
        Assert.Contains(args, a => a.ToString().Contains("/data/Tools.tbx"));
    }

    /// <summary>Sets a value of HKLM for the action and puts the old one back.</summary>
    static void WithValue(string path, string name, string value, Action act)
    {
        RegistryKey key = Registry.LocalMachine.CreateSubKey(path);
        // A missing value reads as null; in that case the finally deletes the value instead of
        // writing the old one back.
        object saved = key.GetValue(name);
        key.SetValue(name, value);
        // The finally restores the value even when act, or an assert inside it, throws.
        try { act(); }
        finally
        {
            if (saved == null) key.DeleteValue(name); else key.SetValue(name, saved);
            key.Close();
        }
    }

    /// <summary>The system toolboxes are those of the install's toolbox folder: the sample one beside the tests.</summary>
    [Fact]
    public void LaunchGPToolEditorOpensTheToolOfASystemToolboxWithTheStepsValues()
    {
        var db = Db();
        object[] args = null;
        WithValue(@"SOFTWARE\ESRI\ArcGIS", "InstallDir", AppDomain.CurrentDomain.BaseDirectory, () =>
        {
            OnDialog<LaunchGPToolArgEditor>(f =>
            {
                Assert.Equal("Workflow Manager Tools", Find<ComboBox>(f, "cboSystemToolboxes").Text);
                Assert.Equal(new[] { "Create Job Data Replica", "Synchronize Job Data", "Clear Replication Info" }, Find<ComboBox>(f, "cboTools").Items.Cast<object>().Select(o => o.ToString()));
                Assert.Equal("Clear Replication Info", Find<ComboBox>(f, "cboTools").Text);
                Assert.Equal("http://child", Find<DataGridView>(f, "gridParameters").Rows[0].Cells[1].Value);
                // Choosing an output parameter adds /outParam after the input arguments in the
                // result.
                Find<ComboBox>(f, "cboOutParam").SelectedItem = "Output_Status";
                Find<Button>(f, "cmdOK").PerformClick();
            });
            // The incoming arguments preset the editor: the system toolbox by its quoted name, the
            // tool by its name without spaces, and one parameter, which must show in the parameter
            // grid.
            new LaunchGPToolArgEditor(db).ShowDialog(new object[] { "/toolbox:\"Workflow Manager Tools\"", "/tool:ClearReplicationInfo", "/param:Input_Repository_URL=http://child" }, out args);
        });
        Assert.Equal(new object[] { "/toolbox:\"Workflow Manager Tools\"", "/tool:ClearReplicationInfo", "/param:Input_Repository_URL=http://child", "/outParam:Output_Status" }, args);
    }

    /// <summary>Another toolbox empties the tool list, so OK without a new choice gives no tool rather than the first toolbox's.</summary>
    [Fact]
    public void LaunchGPToolEditorGivesNoToolOnceAnotherToolboxIsChosen()
    {
        var db = Db();
        object[] args = null;
        WithValue(@"SOFTWARE\ESRI\ArcGIS", "InstallDir", AppDomain.CurrentDomain.BaseDirectory, () =>
        {
            OnDialog<LaunchGPToolArgEditor>(f =>
            {
                Find<RadioButton>(f, "rdoToolbox").Checked = true;
                Find<TextBox>(f, "txtToolbox").Text = "/data/Tools.tbx";
                Find<Button>(f, "cmdOK").PerformClick();
            });
            // The arguments name a system tool, but the script switches to a toolbox path, so the
            // result has /toolboxpath and an empty /tool.
            new LaunchGPToolArgEditor(db).ShowDialog(new object[] { "/toolbox:\"Workflow Manager Tools\"", "/tool:ClearReplicationInfo" }, out args);
        });
        Assert.Equal(new object[] { "/toolboxpath:/data/Tools.tbx", "/tool:" }, args);
    }

    /// <summary>The reviewer editors list the data workspaces of the database's connection: the sample connection beside the tests.</summary>
    static object[] Edit<T>(Func<IJTXDatabase, T> editor, Action<T> act, params object[] argsIn) where T : Form
    {
        object[] args = null;
        // Points the connection path value at the test folder for the whole editor call.
        WithValue(@"Software\ESRI\WMX\10.8", "ConnPath", AppDomain.CurrentDomain.BaseDirectory, () =>
        {
            OnDialog(act);
            // ShowDialog's second parameter is out, so the method is found by a by-ref array type
            // and the result is read back from call[1] after the invoke.
            object[] call = { argsIn, null };
            // The editor is built inside the registry span, on a new database copy; anything but
            // OK fails the test.
            Assert.Equal(DialogResult.OK, typeof(T).GetMethod("ShowDialog", new[] { typeof(object[]), typeof(object[]).MakeByRefType() }).Invoke(editor(Db()), call));
            args = (object[])call[1];
        });
        return args;
    }

    [Fact]
    public void ReviewerSessionEditorGivesItsArgumentsOnOK()
    {
        object[] args = Edit(db => new CreateReviewerSessionArgEditor(db), f =>
        {
            Assert.Equal("QA [JOB:ID]", Find<TextBox>(f, "txtSessionName").Text);
            Find<Button>(f, "btnOk").PerformClick();
        }, "/SessionName:QA [JOB:ID]");
        // The session name comes back quoted, followed by the editor's default options.
        Assert.Equal(new object[] { "/SessionName:\"QA [JOB:ID]\"", "/StoreInJobDW", "/RevWSVersion:[JOB:VERSION]", "/SessionUserName:[JOB:ASSIGNED_TO]", "/CheckDuplicateResults:SESSION" }, args);
    }

    /// <summary>The batch job's checks name no versioned data, so only changed features cannot be asked for.</summary>
    [Fact]
    public void ReviewerBatchJobEditorOpensTheBatchJobAndGivesItsArgumentsOnOK()
    {
        string rbj = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".rbj");
        // A batch job file with two checks that name no versioned data.
        File.WriteAllText(rbj, "<BatchJob><Check/><Check/></BatchJob>");
        object[] args = Edit(db => new RunReviewerBatchJobArgEditor(db), f =>
        {
            Assert.False(Find<CheckBox>(f, "chkChangedOnly").Enabled);
            Find<Button>(f, "btnOK").PerformClick();
        }, "/BatchJobPath:" + rbj, "/ChangedFeaturesOnly", "/RevSessionName:QA");
        File.Delete(rbj);
        Assert.Equal(new object[] { "/BatchJobPath:" + rbj, "/AreaValidation:AOI", "/RevSessionName:QA", "/RevIsSameAsJobDW", "/RevWSVersion:[JOB:VERSION]", "/ResultsCreatedBy:[JOB:ASSIGNED_TO]" }, args);
    }

    /// <summary>The sections start collapsed before the form shows (Mono reads such a group's height as 1).</summary>
    [Fact]
    public void ReviewerBatchJobSectionOpensOnTheFirstClickOfItsExpandControl()
    {
        string rbj = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".rbj");
        File.WriteAllText(rbj, "<BatchJob><Check/></BatchJob>");
        int height = 0;
        Edit(db => new RunReviewerBatchJobArgEditor(db), f =>
        {
            var area = Find<GroupBox>(f, "grpArea");
            // The picture box's click is raised directly through the protected OnClick.
            typeof(Control).GetMethod("OnClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(Find<PictureBox>(f, "AreaValidationPictureBox"), new object[] { EventArgs.Empty });
            // Pumps messages for up to five seconds, until the group is at least 100 pixels high
            // or the time runs out.
            for (DateTime end = DateTime.Now.AddSeconds(5); area.Height < 100 && DateTime.Now < end; ) Application.DoEvents();
            height = area.Height;
            Find<Button>(f, "btnOK").PerformClick();
        }, "/BatchJobPath:" + rbj);
        File.Delete(rbj);
        Assert.True(height >= 100, "the Area group opened to " + height);
    }

    /// <summary>The copies are made with the base job's attachments, and each is logged.</summary>
    [Fact]
    public void CloneJobsMakesTheNumberOfCopiesAsked()
    {
        var db = Db();
        string file = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".txt");
        File.WriteAllText(file, "Parcel 12-044");
        // Job 1 gets a file stored in the database and a URL, so both kinds of attachment are
        // copied.
        db.JobManager.GetJob(1).AddAttachment(file, jtxFileStorageType.jtxStoreInDB, "");
        db.JobManager.GetJob(1).AddAttachment("http://example.com/parcels", jtxFileStorageType.jtxURL, "");
        OnDialog<frmCloneJobs>(f =>
        {
            Find<TextBox>(f, "textNumCopies").Text = "2";
            Find<Button>(f, "CmdOK").PerformClick();
        });
        new frmCloneJobs(db, db.JobManager.GetJob(1)).ShowDialog();
        int[] copies = db.Store.Rows("JTX_JOBS").Where(r => (string)r.Attribute("JOB_NAME") == "Parcel split" && (int)r.Attribute("JOB_ID") > 3).Select(r => (int)r.Attribute("JOB_ID")).ToArray();
        Assert.Equal(2, copies.Length);
        // The second copy's first attachment extracts to the same text, and its second keeps the
        // URL storage type and address.
        IJTXAttachmentSet attachments = db.JobManager.GetJob(copies[1]).Attachments;
        string copy = Path.Combine(Path.GetTempPath(), Guid.NewGuid() + ".txt");
        attachments[0].Extract(copy);
        Assert.Equal("Parcel 12-044", File.ReadAllText(copy));
        Assert.Equal(new object[] { jtxFileStorageType.jtxURL, "http://example.com/parcels" }, new object[] { attachments[1].StoreType, attachments[1].Folder });
        // One history entry is written for each copy.
        Assert.Equal(2, db.Store.Rows("JTX_HISTORY").Count(r => (string)r.Attribute("MESSAGE") == "Cloned from job 1"));
    }

    /// <summary>The error is shown and the dialog stays open, so OK can be pressed again.</summary>
    [Fact]
    public void CloneJobsMakesNoCopyWhenTheParentJobIsNoNumber()
    {
        var db = Db();
        int jobs = db.Store.Rows("JTX_JOBS").Count();
        OnDialog<frmCloneJobs>(f =>
        {
            Find<TextBox>(f, "textNumCopies").Text = "2";
            // A parent job that is not a number makes OK show an error.
            Find<TextBox>(f, "txtBoxParentJob").Text = "job 1";
            // Hooked inside the first script, so it catches the error box raised by the OK click;
            // the empty action leaves the box for OnDialog to close.
            OnDialog<Form>(error => { }, error => error.GetType().Name == "MessageBoxForm");
            Find<Button>(f, "CmdOK").PerformClick();
            // The clone form is still visible after the error, and OnDialog then closes it.
            Assert.True(f.Visible);
        });
        new frmCloneJobs(db, db.JobManager.GetJob(1)).ShowDialog();
        Assert.Equal(jobs, db.Store.Rows("JTX_JOBS").Count());
    }

    [Fact]
    public void JobRelationshipViewerShowsTheParentAndChildJobs()
    {
        var db = Db();
        using (var viewer = new JobRelationshipViewer())
        {
            // App gives the viewer a job view and no current database.
            viewer.ShowJobRelationships(new App(), db, db.JobManager.GetJob(3));
            TreeView tree = Find<TreeView>(viewer, "ultraJobTreeViewer");
            // Job 3 appears under its parent: the root is Parcel split, and its first child is the
            // review job.
            Assert.Equal("Parcel split", tree.Nodes[0].Text);
            Assert.Equal("Parcel split (review)", tree.Nodes[0].Nodes[0].Text);
        }
    }

    [Fact]
    public void IndividualLoginIsAddedForTheDataWorkspaceAndEdited()
    {
        var db = Db();
        // The first data workspace of the sample database.
        IJTXWorkspaceConfiguration workspace = db.get_DataWorkspace(0);
        OnDialog<IndividualLoginProperties>(f =>
        {
            Find<ComboBox>(f, "cboJTXUsername").Text = "alice";
            Find<TextBox>(f, "txtUsername").Text = "gisuser";
            Find<TextBox>(f, "txtPassword").Text = "secret";
            Find<Button>(f, "cmdOK").PerformClick();
        });
        Assert.True(new IndividualLoginProperties(db).AddLogin(workspace, out IJTXWorkspaceLogin login));
        Assert.Equal("alice", login.JTXUserName);
        Assert.Equal("gisuser", login.UserName);
        // Editing and pressing OK without changes still returns true.
        OnDialog<IndividualLoginProperties>(f => Find<Button>(f, "cmdOK").PerformClick());
        Assert.True(new IndividualLoginProperties(db).EditLogin(workspace, login));
    }

    [Fact]
    public void TheAssignmentDropDownTakesNoFolderAsAssignee()
    {
        // Only the cache fill matters here; the database copy itself is not used.
        Db();
        var control = new AssignmentControl();
        control.AttachAsOmnipotent(null);
        control.AssignedType = jtxAssignmentType.jtxAssignmentTypeUser;
        control.AssignedTo = "bob";
        JobAssignmentTree tree = control.Controls[0].Controls.OfType<JobAssignmentTree>().Single();
        // Selecting the group folder node in the drop-down tree must leave the assignee as user
        // bob.
        tree.SelectedNode = tree.Nodes[nameof(jtxAssignmentType.jtxAssignmentTypeGroup)];
        Assert.Equal(new object[] { jtxAssignmentType.jtxAssignmentTypeUser, "bob" }, new object[] { control.AssignedType, control.AssignedTo });
    }

    [Fact]
    public void TokenBuilderAddsTheChosenToken()
    {
        var db = Db();
        OnDialog<TokenBuilder>(f =>
        {
            ListView cats = Find<ListView>(f, "lvwTokenCats");
            cats.Items[0].Selected = true;
            ListView tokens = Find<ListView>(f, "lvwTokens");
            // A double click with no token selected adds nothing.
            typeof(Control).GetMethod("OnDoubleClick", BindingFlags.NonPublic | BindingFlags.Instance).Invoke(tokens, new object[] { EventArgs.Empty });
            tokens.Items.Cast<ListViewItem>().First(i => i.Text == "[JOB:NAME]").Selected = true;
            TextBox expression = Find<TextBox>(f, "txtExpression");
            // With the caret at the end, the token is appended after "Job ".
            expression.SelectionStart = expression.Text.Length;
            typeof(Control).GetMethod("OnDoubleClick", System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Instance).Invoke(tokens, new object[] { EventArgs.Empty });
            Find<Button>(f, "cmdOK").PerformClick();
        });
        string expression = "Job ";
        // The expression goes in by ref and comes back with the chosen token added.
        Assert.Equal(DialogResult.OK, new TokenBuilder().ShowDialog(db, ref expression));
        Assert.Equal("Job [JOB:NAME]", expression);
    }

    [Fact]
    public void SharePackageFormHandsOnThePackageDescription()
    {
        var form = new frmSharePackage("Workflows");
        form.Show();
        Find<TextBox>(form, "txtSummary").Text = "Workflows of the city";
        Find<TextBox>(form, "txtTags").Text = "workflow";
        Find<Control>(form, "cmdShare").Select();
        ((Button)Find<Control>(form, "cmdShare")).PerformClick();
        // The description carries the summary, a path ending in the package name plus .wpk, and
        // item info that has the summary as its snippet.
        Assert.Equal("Workflows of the city", form.Description.Summary);
        Assert.EndsWith("Workflows.wpk", form.Description.Path);
        Assert.Contains("<snippet>Workflows of the city</snippet>", form.Description.GetItemInfo());
    }

    [Fact]
    public void MainSplashShowsCaptionAndProgress()
    {
        using (var splash = new MainSplash())
        {
            splash.Show();
            splash.SetCaption("Connecting");
            splash.ProgressMax = 10;
            splash.ProgressValue = 4;
            Assert.Equal("Connecting", Find<Label>(splash, "label_subcaption").Text);
            Assert.Equal(4, splash.ProgressValue);
        }
    }

    [Fact]
    public void JobUtilitiesUpdateStatusLogAndNotify()
    {
        var db = Db();
        IJTXJob job = db.JobManager.GetJob(2);
        // Each utility writes to the database copy: the new status on job 2, the comment to
        // JTX_HISTORY, and the JobAssigned notification to JTX_NOTIFICATIONS with a subject naming
        // the job.
        JobUtilities.UpdateStatusOfJob(db, job, true);
        Assert.Equal("Ready To Work", job.Status.Name);
        JobUtilities.LogJobAction(db, job, "Comment", "checked the hydrants", null);
        Assert.Contains(db.Store.Rows("JTX_HISTORY"), r => (string)r.Attribute("COMMENTS") == "checked the hydrants");
        JobUtilities.SendNotification("JobAssigned", db, job, null);
        Assert.Contains(db.Store.Rows("JTX_NOTIFICATIONS"), r => (string)r.Attribute("SUBJECT") == "Job 2 assigned to you");
    }

    /// <summary>The application as the viewer sees it: no job view is open.</summary>
    class App : IJTXApplication
    {
        /// <summary>
        /// The one member that has an object; the others return null, zero or nothing.
        /// </summary>
        public IJTXView CurrentView { get; } = new JTXJobView();
        public IJTXDatabase CurrentDatabase => null;
        public IJTXToolbarGroupDef MainMenu => null;
        public int ToolbarCount => 0;
        public IJTXToolbarGroupDef GetToolbar(int index) => null;
        public string StatusMessage { get; set; }
        public object Owner => null;
        public void Shutdown() { }
        public void Suspend() { }
        public void Resume() { }
        public void SetCurrentDatabase(IJTXDatabase db) { }
        public void RequestLoadViews() { }
        public void RequestCurrentViewChange(IJTXView v) { }
        public void RequestClearAllViews() { }
#pragma warning disable 67
        public event OnAddViewEventHandler OnAddView;
        public event OnViewChangedEventHandler OnViewChanged;
        public event OnViewClosingEventHandler OnViewClosing;
        public event OnViewClosedEventHandler OnViewClosed;
        public event OnDatabaseChangedEventHandler OnDatabaseChanged;
        public event OnStatusBarMessageUpdatedEventHandler OnStatusBarMessageUpdated;
        public event OnApplicationShutdownEventHandler OnApplicationShutdown;
        public event OnApplicationSuspendEventHandler OnApplicationSuspend;
        public event OnApplicationResumeEventHandler OnApplicationResume;
    }
}
