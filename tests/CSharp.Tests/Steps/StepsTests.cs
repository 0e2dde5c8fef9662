/*
 * The tests run the custom steps and their editor forms against a private copy of the sample job
 * database, one per test instance, and drive every modal dialog from a timer so that a step
 * blocked in ShowDialog can be answered. The constructor copies the sample files into a fresh
 * temporary folder and rewrites the administrator and the job 1 assignee to the current Windows
 * user. It then writes a connection file and loads the configuration cache from the new database.
 * Each test arms Answer before the call that opens a dialog, and sets registry values through
 * WithValues only for its own duration. Dispose undoes the timers, the cache and the folder.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using JTXDesktopSteps;
using JTXDesktopSteps.EditorForms;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// The custom steps and step forms (045) as the workflow engine runs them: created, OnCreate with the database,
/// ValidateArguments and Execute on a job, on a copy of the sample database whose administrator root is the user
/// running the tests, to whom job 1 is assigned.
/// </summary>
[Collection("WinForms")]
public class StepsTests : IDisposable
{
    /// <summary>
    /// The "N" format gives 32 hex digits with no hyphens, so each test instance gets a folder of
    /// its own and runs do not collide.
    /// </summary>
    readonly string m_dir = Path.Combine(Path.GetTempPath(), "P045_" + Guid.NewGuid().ToString("N"));
    readonly JTXDatabase m_db;
    /// <summary>
    /// Holds every timer Answer creates, so Dispose can release those whose dialog never appeared.
    /// </summary>
    readonly List<Timer> m_timers = new List<Timer>();

    public StepsTests()
    {
        Directory.CreateDirectory(m_dir);
        string bin = AppDomain.CurrentDomain.BaseDirectory;
        File.Copy(Path.Combine(bin, "SampleData.xml"), Path.Combine(m_dir, "SampleData.xml"));
        // The first Replace changes every quoted "root" literal in the sample. The second hands
        // the job assigned in the sample to the current user, so steps that check the assignee
        // accept the test user.
        File.WriteAllText(Path.Combine(m_dir, "Data.xml"), File.ReadAllText(Path.Combine(bin, "SampleDatabase.xml"))
            .Replace("\"root\"", "\"" + Environment.UserName + "\"").Replace("ASSIGNED_TO=\"alice\"", "ASSIGNED_TO=\"" + Environment.UserName + "\""));
        // The connection file is named after the database and points at Data.xml by a relative
        // name. The tests that set ConnPath to this folder find the database through it.
        File.WriteAllText(Path.Combine(m_dir, "P045.jtc"), "<JTXConnection dataFile=\"Data.xml\"/>");
        m_db = new JTXDatabase("P045", new JTXDataStore(Path.Combine(m_dir, "Data.xml")));
        // The program that runs the engine has filled the configuration cache with its database.
        ConfigurationCache.InvalidateCache();
        // The cache is static and shared between tests, so it is emptied first and then filled
        // from this instance's database.
        ConfigurationCache.InitializeCache(m_db);
    }

    public void Dispose()
    {
        // Disposing the leftover timers keeps an Answer whose dialog never showed from acting on a
        // dialog of a later test.
        m_timers.ForEach(t => t.Dispose());
        ConfigurationCache.InvalidateCache();
        Directory.Delete(m_dir, true);
    }

    /// <summary>
    /// Reads the job from the job manager on every call, so assertions see what the step stored
    /// rather than an object held by the test.
    /// </summary>
    IJTXJob Job(int id) => m_db.JobManager.GetJob(id);

    /// <summary>
    /// Calls OnCreate before returning, in the same order the engine uses, because steps read the
    /// database they are given there.
    /// </summary>
    T Step<T>() where T : IJTXCustomStep, new()
    {
        T step = new T();
        step.OnCreate(m_db);
        return step;
    }

    /// <summary>
    /// Validation must pass before Execute, and may rewrite argv through ref. The step id is fixed
    /// at 1 and no feedback object is given, so the result is only the step's return code.
    /// </summary>
    static int Execute(IJTXCustomStep step, int job, params object[] argv)
    {
        Assert.True(step.ValidateArguments(ref argv));
        IJTXCustomStepFeedback feedback = null;
        return step.Execute(job, 1, ref argv, ref feedback);
    }

    /// <summary>
    /// Searches all descendants. A missing name fails the test with an index error rather than
    /// returning null.
    /// </summary>
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];
    static Button Button(Control c, string text) => All(c).OfType<Button>().First(b => b.Text == text);
    /// <summary>
    /// Flattens the control tree depth-first, each control before its children. Tests therefore
    /// pick controls by position or type, for example the second radio button.
    /// </summary>
    static IEnumerable<Control> All(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x)));

    /// <summary>Acts on the next modal dialog once it shows; the action closes it. The test's end stops the wait.</summary>
    void Answer(Action<Form> act)
    {
        // A Windows Forms timer ticks on the UI thread's message loop. ShowDialog pumps that loop
        // while the step blocks, so the tick runs while the dialog is open.
        var timer = new Timer { Interval = 100 };
        m_timers.Add(timer);
        timer.Tick += (s, e) =>
        {
            // The last open form that is modal and visible is the newest dialog. An Answer armed
            // inside act therefore reaches the dialog opened on top of this one.
            Form box = Application.OpenForms.Cast<Form>().LastOrDefault(f => f.Modal && f.Visible);
            if (box == null) return;
            // The timer stops before act runs, because act may click a button that opens another
            // modal dialog. That dialog's loop would otherwise tick this handler again.
            timer.Stop();
            act(box);
        };
        timer.Start();
    }

    /// <summary>Sets registry values for the action and puts the old ones back.</summary>
    static void WithValues(RegistryKey root, string path, Dictionary<string, string> values, Action action)
    {
        Dictionary<string, object> saved;
        using (RegistryKey key = root.CreateSubKey(path))
        {
            // Every existing value is saved, not just the ones being set, so the restore can also
            // remove values that did not exist before.
            saved = key.GetValueNames().ToDictionary(n => n, n => key.GetValue(n));
            foreach (var kv in values) key.SetValue(kv.Key, kv.Value);
        }
        // The finally block restores the key even when an assertion inside the action throws.
        try { action(); }
        finally
        {
            using (RegistryKey key = root.CreateSubKey(path))
            {
                // Clearing all values before writing back the saved ones removes anything the
                // action or the test added.
                foreach (string n in key.GetValueNames()) key.DeleteValue(n);
                foreach (var kv in saved) key.SetValue(kv.Key, kv.Value);
            }
        }
    }

    [Fact]
    public void AddAttachmentsAddsTheChosenFilesToTheJobAndLogsThem()
    {
        Answer(f =>
        {
            // The test selects the second radio button and then expects link storage. The
            // attachment's Folder then holds the typed path rather than a copied file.
            All(f).OfType<RadioButton>().ElementAt(1).Checked = true;
            Find<TextBox>(f, "txtAttachment").Text = "/data/plan.pdf";
            Button(f, "Add").PerformClick();
            Button(f, "OK").PerformClick();
        });
        Assert.Equal(1, Execute(Step<AddAttachments>(), 1));
        // The step logs to the job history, and the newest row of the history table is its
        // message.
        Assert.StartsWith("Attachment added ", (string)m_db.Store.Rows("JTX_HISTORY").Last().Attribute("MESSAGE"));
        IJTXAttachment attachment = Job(1).Attachments[0];
        Assert.Equal("/data/plan.pdf", attachment.Folder);
        Assert.Equal(jtxFileStorageType.jtxFileLink, attachment.StoreType);
    }

    [Fact]
    public void CancelledAttachmentsAddNothing()
    {
        Answer(f => Button(f, "Cancel").PerformClick());
        // Cancelling returns 0, which the engine treats as a step that did not complete.
        Assert.Equal(0, Execute(Step<AddAttachments>(), 1));
        Assert.Equal(0, Job(1).Attachments.Count);
    }

    [Fact]
    public void CopyFileCopiesTheFileIntoTheFolderAndOverwritesNothing()
    {
        // The destination is created empty, so the first copy finds no file in the way.
        string src = Path.Combine(m_dir, "plan.txt"), dest = Directory.CreateDirectory(Path.Combine(m_dir, "out")).FullName;
        File.WriteAllText(src, "new");
        Assert.Equal(1, Execute(Step<CopyFile>(), 1, "/src:" + src, "/dest:" + dest));
        Assert.Equal("new", File.ReadAllText(Path.Combine(dest, "plan.txt")));

        File.WriteAllText(Path.Combine(dest, "plan.txt"), "old");
        // With a file of the same name already in the folder, the step throws IOException instead
        // of overwriting. The next line shows the old content survives.
        Assert.Throws<IOException>(() => Execute(Step<CopyFile>(), 1, "/src:" + src, "/dest:" + dest));
        Assert.Equal("old", File.ReadAllText(Path.Combine(dest, "plan.txt")));
    }

    [Fact]
    public void CopyFileAsksForAnEmptyFolderAndCopiesNothingWhenCancelled()
    {
        string src = Path.Combine(m_dir, "plan.txt");
        File.WriteAllText(src, "new");
        Form asked = null;
        // Setting DialogResult on a modal form closes it with that result, standing in for the
        // user pressing Cancel.
        Answer(f => { asked = f; f.DialogResult = DialogResult.Cancel; });
        // An empty /dest: value makes the step ask for a folder. Cancelling that prompt returns 0
        // and copies nothing.
        Assert.Equal(0, Execute(Step<CopyFile>(), 1, "/src:" + src, "/dest:"));
        Assert.NotNull(asked);
        object[] unknown = { "/source:" + src };
        // An argument name the step does not know, here source instead of src, fails validation.
        // No OnCreate is needed for that check.
        Assert.False(new CopyFile().ValidateArguments(ref unknown));
    }

    /// <summary>EditExtendedProperties starts in the install folder's Bin, which does not exist: the working directory stays.</summary>
    void WithInstallDir(Action action) =>
        WithValues(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, new Dictionary<string, string> { { "InstallDir", Path.Combine(m_dir, "none") } }, action);

    [Fact]
    public void EditExtendedPropertiesShowsTheChosenPropertiesOfTheJobAndSavesTheEdit()
    {
        WithInstallDir(() =>
        {
            string[] shown = null;
            bool buttonsShown = false;
            Answer(f =>
            {
                // Only visible text boxes count, so the list is what the user would see for the
                // chosen property.
                shown = All(f).OfType<TextBox>().Where(t => t.Visible).Select(t => t.Text).ToArray();
                Control buttons = ((Button)f.CancelButton).Parent;
                // Every button must lie inside its panel's client area, so a layout that clips OK
                // or Cancel fails here.
                buttonsShown = buttons.Controls.Cast<Control>().All(b => buttons.ClientRectangle.Contains(b.Bounds));
                All(f).OfType<TextBox>().First(t => t.Text == "M. Garcia").Text = "J. Doe";
                // The first button that is not Cancel is taken as the dialog's OK.
                All(f).OfType<Button>().First(b => b.DialogResult != DialogResult.Cancel).PerformClick();
            });
            Assert.Equal(1, Execute(Step<EditExtendedProperties>(), 1, "/Property:PARCEL_INFO.OWNER"));
            Assert.Equal(new[] { "M. Garcia" }, shown);
            Assert.True(buttonsShown, "OK and Cancel lie within the dialog");
            // The edit is read back from the job's related record container, so this proves it was
            // saved and not only shown.
            IJTXAuxRecord record = ((IJTXAuxProperties)Job(1)).GetRecordContainer("PARCEL_INFO").GetRecords()[0];
            Assert.Equal("J. Doe", record.get_Data(1));
        });
    }

    [Fact]
    public void EditExtendedPropertiesWithoutAPropertyArgumentShowsEveryProperty() => WithInstallDir(() =>
    {
        string[] shown = null;
        Answer(f =>
        {
            shown = All(f).OfType<TextBox>().Where(t => t.Visible).Select(t => t.Text).ToArray();
            All(f).OfType<Button>().First(b => b.DialogResult == DialogResult.Cancel).PerformClick();
        });
        Execute(Step<EditExtendedProperties>(), 1);
        // Without /Property every field of the related record is shown, in the order of this
        // array.
        Assert.Equal(new[] { "12-044", "M. Garcia", "1250", "/plans/12-044.pdf" }, shown);
    });

    [Fact]
    public void OpenMapAndOpenTaskSayTheyCannotRunHereAndFail()
    {
        foreach (IJTXCustomStep step in new IJTXCustomStep[] { Step<OpenMap>(), Step<OpenTask>() })
        {
            bool said = false;
            Answer(f => { said = true; f.Close(); });
            // Both steps report that they cannot run here in a dialog and return -1. Closing that
            // dialog lets Execute return.
            Assert.Equal(-1, Execute(step, 1));
            Assert.True(said);
        }
    }

    [Fact]
    public void TheDropDownQuestionReturnsTheChosenAnswerItsValueAndTheNote()
    {
        Answer(f =>
        {
            Find<ComboBox>(f, "cboOptions").SelectedIndex = 1;
            Find<TextBox>(f, "txtNote").Text = "lot 3 is too small";
            Find<Button>(f, "cmdOK").PerformClick();
        });
        IJTXQuestionStepDropDownForm form = new AskQuestionDDForm();
        // The question string is pipe-separated, and the options take the form text=value.
        // Selecting index 1 gives "No", whose value 7 comes back in response, with the note typed
        // into the form.
        Assert.Equal("No", form.ShowQuestion("Is the split correct?|Review||note", "Yes=5|No=7", out int response, out string note));
        Assert.Equal(7, response);
        Assert.Equal("lot 3 is too small", note);
    }

    [Fact]
    public void DeleteVersionAsksForTheLoginAndDeletesTheJobsVersion()
    {
        // Job 2 is the one in the sample with a version to delete.
        IJTXJob job = Job(2);
        // ConnPath lets the login form find the connection file, and DEFAULT_JTX_DB under the
        // user's Environment key names the database to open.
        WithValues(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, new Dictionary<string, string> { { "ConnPath", m_dir } }, () =>
        WithValues(Registry.CurrentUser, "Environment", new Dictionary<string, string> { { "DEFAULT_JTX_DB", "P045" } }, () =>
        {
            Answer(f => Button(f, "Cancel").PerformClick());
            // Cancelling the login returns false and leaves the job's version name untouched.
            Assert.False(new DeleteVersionUI().DeleteVersionWithPrompt(job));
            Assert.Equal("bob.HydrantSurvey2", job.VersionName);

            Answer(f =>
            {
                Find<TextBox>(f, "txtUser").Text = "bob";
                Find<TextBox>(f, "txtPassword").Text = "secret";
                Button(f, "OK").PerformClick();
            });
            // The workspace is released as a COM object, which the stand-in's workspace is not.
            Assert.Throws<ArgumentException>(() => new DeleteVersionUI().DeleteVersionWithPrompt(job));
            // The version name is already cleared before the exception. The lookup that follows
            // shows the version itself is gone from the data workspace.
            Assert.Equal("", job.VersionName);
            Assert.Throws<System.Runtime.InteropServices.COMException>(() => ((ESRI.ArcGIS.Geodatabase.IVersionedWorkspace)m_db.GetDataWorkspace("data1", "")).FindVersion("bob.HydrantSurvey2"));
        }));
    }

    [Fact]
    public void TheExtendedPropertiesEditorGivesBackTheCheckedPropertiesAsTheStepReadsThem() => WithInstallDir(() =>
    {
        IJTXCustomStep step = Step<EditExtendedProperties>();
        Answer(f =>
        {
            TreeNode table = Find<TreeView>(f, "tvwExProps").Nodes[0];
            // Starting from /Property:PARCEL_INFO.OWNER, the table node is already checked when
            // the editor opens.
            Assert.True(table.Checked);
            table.Nodes.Cast<TreeNode>().Single(n => n.Text == "AREA").Checked = true;
            Find<Button>(f, "cmdOK").PerformClick();
        });
        object[] args = step.InvokeEditor(0, new object[] { "/Property:PARCEL_INFO.OWNER" });
        Assert.True(step.ValidateArguments(ref args));
        StepUtilities.GetArguments(ref args, "Property", true, out string[] props);
        // The properties come back with the existing one first and the newly checked AREA after
        // it.
        Assert.Equal(new[] { "PARCEL_INFO.OWNER", "PARCEL_INFO.AREA" }, props);

        Answer(f => Find<Button>(f, "cmdCancel").PerformClick());
        object[] kept = { "/Property:PARCEL_INFO.AREA" };
        // Cancel hands back the very array it was given, not a copy.
        Assert.Same(kept, step.InvokeEditor(0, kept));
    });

    /// <summary>A related table with no field but its key is a group without fields: checked, it gives no property.</summary>
    [Fact]
    public void TheExtendedPropertiesEditorGivesNoPropertyForACheckedTableWithoutFields() => WithInstallDir(() =>
    {
        ((IJTXConfigurationEdit2)m_db.ConfigurationManager).AddTableRelationship("PARCEL_SKETCH", "JOB_ID");
        Answer(f =>
        {
            TreeView tree = Find<TreeView>(f, "tvwExProps");
            tree.Nodes[0].Nodes.Cast<TreeNode>().Single(n => n.Text == "AREA").Checked = true;
            // The second root node is the table added by the relationship above. It has no fields
            // of its own, so checking it adds no property.
            tree.Nodes[1].Checked = true;
            Find<Button>(f, "cmdOK").PerformClick();
        });
        // Starting from an empty argument list, only the AREA field checked above is returned.
        Assert.Equal(new object[] { "/Property:PARCEL_INFO.AREA" }, Step<EditExtendedProperties>().InvokeEditor(0, new object[0]));
    });

    [Fact]
    public void TheToolEditorKeepsTheLicencesAndTheLogFlagOfTheStep()
    {
        WithValues(Registry.LocalMachine, Constants.SOFTWARE_ARCGIS_KEY, new Dictionary<string, string> { { Constants.ARCGIS_INSTALLDIR_KEY, m_dir } }, () =>
        {
            string[] checkedOnOpen = null;
            Answer(f =>
            {
                CheckedListBox licences = Find<CheckedListBox>(f, "chkLicenses");
                checkedOnOpen = licences.CheckedItems.Cast<object>().Select(o => o.ToString()).ToArray();
                // Network is checked in addition to the licence the step already named.
                licences.SetItemChecked(licences.Items.Cast<object>().ToList().FindIndex(o => o.ToString() == "Network"), true);
                Find<Button>(f, "cmdOK").PerformClick();
            });
            object[] args;
            // The step's licence code 10 shows on opening as the single checked entry.
            Assert.Equal(DialogResult.OK, new LaunchGPToolArgEditor(m_db).ShowDialog(new object[] { "/license:10", "/attach" }, out args));
            Assert.Equal(new[] { "Spatial Analyst" }, checkedOnOpen);
            // The /attach flag survives the edit, even though the dialog above never touches it.
            Assert.True(StepUtilities.GetArgument(ref args, "attach", true, out _));
            StepUtilities.GetArguments(ref args, "license", true, out string[] licenceCodes);
            // After OK both licence codes are written, in the order the assertion lists them.
            Assert.Equal(new[] { "8", "10" }, licenceCodes);
        });
    }

    /// <summary>A step whose tool does not load: the editor says so and OK keeps the step's toolbox and tool.</summary>
    [Fact]
    public void TheToolEditorKeepsTheToolboxAndToolOfAStepWhoseToolDoesNotLoad()
    {
        WithValues(Registry.LocalMachine, Constants.SOFTWARE_ARCGIS_KEY, new Dictionary<string, string> { { Constants.ARCGIS_INSTALLDIR_KEY, m_dir } }, () =>
        {
            // The first dialog is the message that the tool does not load. Its handler arms the
            // answer for the editor before closing it, because the editor opens only after the
            // message.
            Answer(message =>
            {
                Answer(f => Find<Button>(f, "cmdOK").PerformClick());
                message.Close();
            });
            object[] args;
            Assert.Equal(DialogResult.OK, new LaunchGPToolArgEditor(m_db).ShowDialog(new object[] { "/toolboxpath:/data/Missing.tbx", "/tool:Buffer" }, out args));
            // OK writes back exactly the toolbox path and tool the step had.
            Assert.Equal(new object[] { "/toolboxpath:/data/Missing.tbx", "/tool:Buffer" }, args);
        });
    }

    /// <summary>Browse picks a toolbox in the catalog dialog, then one of its tools: the editor shows that tool and its parameters.</summary>
    [Fact]
    public void TheToolEditorsBrowseFillsInThePickedToolAndItsParameters()
    {
        string toolbox = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ArcToolbox", "Toolboxes", "Workflow Manager Tools.tbx");
        string[] shown = null;
        // Three answers are nested: the editor, then the file dialog it opens, then the tool list.
        // Each is armed before the click that opens it, because PerformClick blocks until that
        // dialog closes.
        Answer(editor =>
        {
            Answer(files =>
            {
                Answer(tools =>
                {
                    All(tools).OfType<ListBox>().Single().SelectedItem = "ClearReplicationInfo";
                    Button(tools, "Open").PerformClick();
                });
                // The editable combo box of the file dialog is its file name field.
                All(files).OfType<ComboBox>().First(c => c.DropDownStyle == ComboBoxStyle.DropDown).Text = toolbox;
                Button(files, "Open").PerformClick();
            });
            Find<Button>(editor, "cmdBrowseToolbox").PerformClick();
            shown = new[] { Find<TextBox>(editor, "txtToolbox").Text, Find<TextBox>(editor, "txtTool").Text }
                .Concat(Find<DataGridView>(editor, "gridParameters").Rows.Cast<DataGridViewRow>().Select(r => (string)r.Cells[0].Value)).ToArray();
            Find<Button>(editor, "cmdCancel").PerformClick();
        });
        // ShowDialog returns only after the editor handler presses Cancel. By then, shown holds
        // what the editor displayed.
        new LaunchGPToolArgEditor(m_db).ShowDialog(new object[0], out _);
        Assert.Equal(new[] { toolbox, "ClearReplicationInfo", "Input_Repository_URL", "Output_Status" }, shown);
    }

    private class Feedback : IJTXCustomStepFeedback
    {
        public readonly List<string> Messages = new List<string>();
        /// <summary>
        /// Each message is recorded as the enum name of its type, a colon, and the text, which is
        /// the form the assertions compare.
        /// </summary>
        public void AddMessage(jtxCustomStepMessageType type, string message) { Messages.Add(type + ": " + message); }
    }

    /// <summary>The tool of the sample system toolbox runs through the geoprocessor stand-in, behind the licences the step names.</summary>
    [Fact]
    public void TheToolStepRunsItsToolAndReturnsItsOutputOrOne()
    {
        // Pointing the install folder at the test binaries lets the step find the sample system
        // toolbox there.
        WithValues(Registry.LocalMachine, Constants.SOFTWARE_ARCGIS_KEY, new Dictionary<string, string> { { Constants.ARCGIS_INSTALLDIR_KEY, AppDomain.CurrentDomain.BaseDirectory } }, () =>
        {
            LaunchGPTool step = Step<LaunchGPTool>();
            var feedback = new Feedback();
            IJTXCustomStepFeedback ipFeedback = feedback;
            object[] tool = { "/toolbox:\"Workflow Manager Tools\"", "/tool:ClearReplicationInfo", "/param:Input_Repository_URL=http://child" };
            // /outParam makes the step return the tool's output, and /attach adds the tool's log
            // to the job.
            object[] argv = tool.Concat(new object[] { "/outParam:Output_Status", "/attach" }).ToArray();
            Assert.True(step.ValidateArguments(ref argv));
            Assert.Equal(0, step.Execute(1, 1, ref argv, ref ipFeedback));
            // The informative message names the tool, its parameter value and its output 0, which
            // is also what Execute returned.
            Assert.Equal(new[] { "jtxStepMsgInformative: Executing: ClearReplicationInfo http://child 0" + Environment.NewLine + "Succeeded." }, feedback.Messages);
            Assert.Contains(Enumerable.Range(0, Job(1).Attachments.Count), i => Job(1).Attachments[i].Folder.EndsWith("ClearReplicationInfo_1.log"));
            // Without /outParam the step returns 1 after the tool succeeds.
            Assert.Equal(1, step.Execute(1, 1, ref tool, ref ipFeedback));
            argv = tool.Concat(new object[] { "/license:10" }).ToArray();
            Assert.Equal(0, step.Execute(1, 1, ref argv, ref ipFeedback));
            // The licence code cannot be checked out here, so the step reports an error and
            // returns 0.
            Assert.Equal("jtxStepMsgError: Unable to check out the Spatial Analyst license.", feedback.Messages.Last());
            // The log is written to the temporary folder, not the test folder, so it is deleted
            // here.
            File.Delete(Path.Combine(Path.GetTempPath(), "ClearReplicationInfo_1.log"));
        });
    }

    [Fact]
    public void CallJTXServerExportsAndImportsTheConfigurationOfTheConnectionTheUrlNamesAndListsAndDeletesItsNodes()
    {
        WithValues(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, new Dictionary<string, string> { { "ConnPath", m_dir } }, () =>
        {
            IJTXCallJTXServer server = new CallJTXServer();
            string url = "http://localhost/P045";
            // The last segment of the URL names the connection file in ConnPath.
            string jxl = server.ExportDatabase(url, null);
            DateTime imported = server.ImportDatabase(url, true, jxl.Replace("\"Parcel Edit\"", "\"Parcel Check\""), null);
            IJTXDatabase db = new JTXDatabaseManagerClass().GetDatabase("P045");
            Assert.NotNull(db.ConfigurationManager.GetJobType("Parcel Check"));
            // After the import both job types exist, so the import added the renamed type and kept
            // the original.
            Assert.NotNull(db.ConfigurationManager.GetJobType("Parcel Edit"));
            // Nothing changed after the import time gives an empty export. One second earlier
            // includes the imported change.
            Assert.Equal("<JTX />", server.ExportDatabaseSince(url, imported, null));
            Assert.Contains("Parcel Check", server.ExportDatabaseSince(url, imported.AddSeconds(-1), null));

            IJTXReplicationNodeEdit node = ((IJTXConfiguration3)db.ConfigurationManager).CreateReplicationNode();
            node.Name = "Field office";
            ((JTXReplicationNode)node).Store();
            Assert.Equal("Field office", server.GetReplicationNodes(url, null)[0].Name);
            // DeleteReplicationInfo returns 0 when it succeeds, and the node list is then empty.
            Assert.Equal(0, server.DeleteReplicationInfo(url));
            Assert.Equal(0, server.GetReplicationNodes(url, null).Count);

            // A URL that names no connection is a server that cannot be reached.
            Assert.Throws<System.Net.WebException>(() => server.GetReplicationNodes("http://localhost/Nowhere", null));
            // For an unreachable server, deleting returns -1 instead of throwing as listing does.
            Assert.Equal(-1, server.DeleteReplicationInfo("http://localhost/Nowhere"));
        });
    }
}
