/*
 * Drives the configuration manager window through its toolbar commands, its tree's context menu
 * and its command-line package import, gives each modal dialog a scripted answer, then checks the
 * databases' stores, the files written and the messages shown. The constructor joins the form by
 * running two of its private setup steps by reflection, shows it and connects each root of the
 * object tree. Select picks a tree node by its full name, and Click attaches a fresh command to
 * the form and runs its click through Answering with answer functions built by Choose, Said, Press
 * and Share. Most tests export from P046 and import into Other inside the same test, so the export
 * always runs first.
 */
extern alias JTXConfigManager;
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Text.RegularExpressions;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.esriSystem;
using Infragistics.Win.UltraWinTree;
using Microsoft.Win32;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.Commands;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.ConfigObjects;
using Xunit;
using ConfigManagerForm = JTXConfigManager::ESRI.ArcGIS.JTXUI.ConfigManagerForm;
using IJTXConfigObject = JTXConfigManager::ESRI.ArcGIS.JTXUI.IJTXConfigObject;
using Res = JTXConfigManager::ESRI.ArcGIS.JTXUI.Properties.Resources;

/// <summary>
/// Import, export, copy, packages and replication of the configuration manager (046), run from its window joined as
/// Initialize joins it behind its licence check, on copies of the sample database: P046 (the default) and Other (no
/// table PARCEL_INFO, no hold type, a status Extra), both administered by the user running the tests.
/// </summary>
[Collection("WinForms")]
public class TransferTests : ConfigManagerFixture
{
    /// <summary>
    /// xUnit builds a new class instance for each test, so every test gets its own form, which
    /// Dispose closes again.
    /// </summary>
    readonly ConfigManagerForm f = new ConfigManagerForm();

    /// <summary>
    /// Each pair is an alias and a change applied to the sample document's text. For Other, the
    /// regex removes every PARCEL_INFO element (Singleline lets .*? cross lines, and the lazy match
    /// stops at the first closing tag) and each HoldType start tag, and Replace puts a status Extra
    /// with id 6 after Closed; Replace adds Extra only where that exact Closed element text
    /// appears.
    /// </summary>
    public TransferTests() : base(("P046", d => d), ("Other", d => Regex.Replace(d, "<PARCEL_INFO.*?</PARCEL_INFO>|<HoldType [^>]*>", "", RegexOptions.Singleline)
        .Replace("<Status id=\"5\" name=\"Closed\"/>", "<Status id=\"5\" name=\"Closed\"/><Status id=\"6\" name=\"Extra\"/>")))
    {
        // Runs the form's non-public setup steps directly, in the order listed, using the
        // fixture's binding flags F; if either method cannot be found, GetMethod returns null and
        // the Invoke call throws.
        foreach (string step in new[] { "SetupMenusToolbars", "InitializeDatabaseObjects" })
            f.GetType().GetMethod(step, F).Invoke(f, null);
        f.Show();
        // Each root's Tag is cast to IDatabaseObject and connected, so the folders of both P046
        // and Other can be selected; a root whose Tag is of another type makes the cast throw.
        foreach (UltraTreeNode root in Tree.Nodes)
            ((IDatabaseObject)root.Tag).Connect();
    }

    /// <summary>
    /// Disposes every form still open, dialogs a failing test left behind among them, before the
    /// fixture's own cleanup. The ToList copy is taken first because disposing forms can change
    /// Application.OpenForms while it is being enumerated.
    /// </summary>
    public override void Dispose()
    {
        foreach (Form open in Application.OpenForms.Cast<Form>().ToList())
            open.Dispose();
        base.Dispose();
    }

    /// <summary>
    /// Casts to the concrete JTXDatabase to reach its data store, so asserts can look rows up
    /// directly.
    /// </summary>
    static JTXDataStore Store(string alias) => ((JTXDatabase)Db(alias)).Store;
    /// <summary>
    /// Looked up again on each use rather than held in a field.
    /// </summary>
    UltraTree Tree => Get<UltraTree>(f, "trvObjects");
    /// <summary>
    /// Each call asks a new manager for the alias, so asserts see the database as the manager
    /// returns it after a command, not an object held from before.
    /// </summary>
    static IJTXDatabase Db(string alias) => new JTXDatabaseManagerClass().GetDatabase(alias);
    /// <summary>
    /// Joins the alias and folder names with backslashes: In("P046", HoldTypes) gives P046\&lt;job
    /// components folder&gt;\&lt;hold types folder&gt;, and tests append \ and a node name to reach
    /// one object.
    /// </summary>
    static string In(string alias, params string[] path) => string.Join("\\", new[] { alias }.Concat(path));
    /// <summary>
    /// Hold types sit below the job components folder; both names come from the resources, so they
    /// match the tree's text.
    /// </summary>
    static readonly string[] HoldTypes = { Res.JobComponentsFolder, Res.HoldTypesFolder };
    /// <summary>
    /// The files exported, packaged or copied by the tests go into m_dir.
    /// </summary>
    string Temp(string name) => Path.Combine(m_dir, name);

    /// <summary>
    /// Takes the first node yielded by All whose Tag's FullName equals the path exactly, and
    /// selects it; if no node matches, First throws InvalidOperationException, and a Tag that is
    /// not an IJTXConfigObject makes the cast throw.
    /// </summary>
    void Select(string fullName) => All(Tree.Nodes).First(n => ((IJTXConfigObject)n.Tag).FullName == fullName).Selected = true;

    /// <summary>Clicks the command; the modal dialogs it shows are answered in turn (None: the answer closes the dialog itself), and any left open is closed.</summary>
    void Click<T>(params Func<Form, DialogResult>[] answers) where T : IJTXToolbarButton, new()
    {
        // A fresh command per click, attached to the form, so its Enabled state follows the node
        // selected just before.
        var command = new T();
        command.Attach(f);
        // A disabled command fails the test here, instead of the click doing nothing and a later
        // assert failing for an unclear reason.
        Assert.True(command.Enabled);
        Answering(command.OnClick, answers);
    }

    /// <summary>Types the file name into the open or save dialog and clicks its button.</summary>
    static Func<Form, DialogResult> Choose(string path) => dialog =>
    {
        // The form handed in hosts the file dialog; its owner is the FileDialog whose private file
        // name box and open/save button are reached through typeof(FileDialog), so the same answer
        // serves both open and save dialogs.
        var owner = Get<FileDialog>(dialog, "owner");
        ((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", F).GetValue(owner)).Text = path;
        ((Button)typeof(FileDialog).GetField("openSaveButton", F).GetValue(owner)).PerformClick();
        return DialogResult.None;
    };

    /// <summary>Reads the message box's text into the list and answers it.</summary>
    static Func<Form, DialogResult> Said(List<string> said, DialogResult answer = DialogResult.OK) => box => { said.Add(Get<string>(box, "msgbox_text")); return answer; };

    /// <summary>
    /// Runs the optional step on the form first (filling fields, ticking boxes), then clicks the
    /// named button; returning None leaves it to that button's handler to end the dialog.
    /// </summary>
    static Func<Form, DialogResult> Press(string button, Action<Form> first = null) => form =>
    {
        first?.Invoke(form);
        Get<Button>(form, button).PerformClick();
        return DialogResult.None;
    };

    [Fact]
    public void TheExportedConfigurationIsImportedAfterItsConflictsAreResolved()
    {
        // Collects the export's completion message, then the import's warning and completion, in
        // the order they are answered.
        var said = new List<string>();
        Select("P046");
        Click<ExportConfigurationCommand>(Choose(Temp("config.jxl")), Said(said));
        // The hold type that Other lacks must be in the exported file, so the import below has
        // something to bring across.
        Assert.Contains("HOLD_TYPE_NAME=\"Waiting for data\"", File.ReadAllText(Temp("config.jxl")));

        string[] conflicts = null;
        Select("Other");
        // The answers in turn: the file dialog, the conflict list (scripted below), the table
        // conflict's dialog with Create table ticked, the map dialog applied to every selected
        // map, the warning answered No, and the completion message.
        Click<ImportConfigurationCommand>(Choose(Temp("config.jxl")), form =>
        {
            ListView list = Get<ListView>(form, "lvwConflicts");
            // Each conflict is recorded as its text and the third column (type|status) before any
            // is resolved, so the assert checks the list as it was first shown.
            conflicts = list.Items.Cast<ListViewItem>().Select(i => i.Text + "|" + i.SubItems[2].Text).ToArray();
            // Row 2 is the missing PARCEL_INFO table; resolving it alone opens the dialog answered
            // by the chkCreateTable step.
            list.Items[2].Selected = true;
            Get<Button>(form, "cmdResolve").PerformClick();
            // Row 2 is deselected first so the second resolve covers only the two map documents,
            // whose dialog is answered with Apply to all selected.
            list.Items[2].Selected = false;
            list.Items[0].Selected = list.Items[1].Selected = true;
            Get<Button>(form, "cmdResolve").PerformClick();
            // OK starts the import; the warning and the completion box follow it.
            Get<Button>(form, "cmdOK").PerformClick();
            return DialogResult.None;
        },
            Press("cmdResolve", form => Get<CheckBox>(form, "chkCreateTable").Checked = true),
            Press("cmdApplyToAllSelected"),
            Said(said, DialogResult.No), Said(said));
        // Three conflicts, in list order: two map documents, then the missing table, each still
        // marked as a conflict.
        Assert.Equal(new[] { Res.ConflictTypeMapDocument + "|" + Res.ConflictStatusConflict, Res.ConflictTypeMapDocument + "|" + Res.ConflictStatusConflict, Res.ConflictTypeMissingTable + "|" + Res.ConflictStatusConflict }, conflicts);
        IJTXDatabase other = Db("Other");
        // The hold type arrived, Other's own status Extra was kept, and PARCEL_INFO now exists
        // because Create table was ticked.
        Assert.NotNull(((JTXDatabase)other).Store.Find("JTX_HOLD_TYPES", "HOLD_TYPE_NAME", "Waiting for data"));
        Assert.NotNull(other.ConfigurationManager.GetStatus("Extra"));
        Assert.NotNull(((JTXDatabase)other).Store.Document.Root.Element("PARCEL_INFO"));
        // No at the warning leaves Other's own objects in place, and the import still completes;
        // the completion text names Other's log path.
        Assert.Equal(new[] { Res.ExportCompleted, Res.ImportConfigWarning, string.Format(Res.ImportCompleted, ((IJTXLocalSettings)other.ConfigurationManager).LogPath) }, said);
    }

    [Fact]
    public void AnObjectIsExportedImportedIntoItsFolderAndSentToAnotherDatabase()
    {
        var said = new List<string>();
        // One hold type is exported to its own file and imported with Other's hold types folder
        // selected; that import is given only the file dialog's answer.
        Select(In("P046", HoldTypes) + "\\Waiting for data");
        Click<ExportObjectCommand>(Choose(Temp("hold.jxl")), Said(said));
        Select(In("Other", HoldTypes));
        Click<ImportObjectCommand>(Choose(Temp("hold.jxl")));
        Assert.NotNull(Store("Other").Find("JTX_HOLD_TYPES", "HOLD_TYPE_NAME", "Waiting for data"));

        // Then Other's status Extra is sent to P046 through the tree's context menu.
        Select(In("Other", Res.JobComponentsFolder, Res.StatusTypesFolder) + "\\Extra");
        ContextMenuStrip menu = Tree.ContextMenuStrip;
        // OnOpening is raised by reflection without showing the menu; the Send To submenu is
        // looked up only after this call.
        menu.GetType().GetMethod("OnOpening", F).Invoke(menu, new object[] { new System.ComponentModel.CancelEventArgs() });
        var sendTo = (ToolStripMenuItem)menu.Items.Cast<ToolStripItem>().Single(i => i.Text == Res.SendTo);
        // Single fails if Send To lists P046 twice or not at all; the click's completion message
        // becomes the second entry of said.
        Answering(sendTo.DropDownItems.Cast<ToolStripItem>().Single(i => i.Text == "P046").PerformClick, Said(said));
        Assert.NotNull(Db("P046").ConfigurationManager.GetStatus("Extra"));
        Assert.Equal(new[] { Res.ExportCompleted, Res.SendItemCompleted }, said);
    }

    /// <summary>Answers the share dialog: the package's path, whether it is shared, its summary and tags; then Share.</summary>
    static Func<Form, DialogResult> Share(string path, bool upload) => Press("cmdShare", form =>
    {
        // The package path box is found as the only TextBox whose text ends in .wpk and is
        // overwritten with the test's path.
        Controls(form).OfType<TextBox>().Single(t => t.Text.EndsWith(".wpk")).Text = path;
        Controls(form).OfType<TextBox>().Single(t => t.Name == "txtSummary").Text = "Holds";
        Controls(form).OfType<TextBox>().Single(t => t.Name == "txtTags").Text = "hold";
        // The one box ticked at first is set to upload; Single throws if none or more than one is
        // ticked.
        Controls(form).OfType<CheckBox>().Single(c => c.Checked).Checked = upload;
    });

    [Fact]
    public void SelectedObjectsArePackagedAndThePackageIsImported()
    {
        string path = null, wpk = Temp("holds.wpk");
        Select(In("P046", HoldTypes) + "\\Waiting for data");
        // The second answer reads the path the following form reports and closes it with OK; the
        // assert compares it with the path typed.
        Click<ShareCommand>(Share(wpk, false), form => { path = Get<TextBox>(form, "txtPath").Text; return DialogResult.OK; });
        Assert.Equal(wpk, path);
        // The archive must hold the object's .jxl, named after the object, and iteminfo.xml in
        // that order; the third Next giving null shows that nothing else is in it.
        IZipArchive zip = new ZipArchiveClass();
        zip.OpenArchive(wpk);
        IEnumBSTR names = zip.GetFileNames();
        Assert.Equal(new[] { "Waiting for data.jxl", "iteminfo.xml", null }, new[] { names.Next(), names.Next(), names.Next() });
        zip.CloseArchive();

        Select("Other");
        // The package is imported into Other with only the file dialog answered.
        Click<ImportPackageCommand>(Choose(wpk));
        Assert.NotNull(Store("Other").Find("JTX_HOLD_TYPES", "HOLD_TYPE_NAME", "Waiting for data"));
    }

    [Fact]
    public void SharingToThePortalStopsAtTheUploadAndRemovesThePackage()
    {
        var said = new List<string>();
        Select(In("P046", HoldTypes) + "\\Waiting for data");
        // With upload ticked, sharing runs into the portal sign-in, and the single message shown
        // is recorded.
        Click<ShareCommand>(Share(Temp("up.wpk"), true), Said(said));
        Assert.Contains("Not signed in to the portal", said.Single());
        // The package written to the chosen path is removed once the upload stops.
        Assert.False(File.Exists(Temp("up.wpk")));
    }

    /// <summary>What /importpackage:&lt;file&gt; does once the licence is held: the messages it shows, answered in turn.</summary>
    List<string> ImportPackage(string package, params DialogResult[] answers)
    {
        var said = new List<string>();
        // Calls the form's private ImportPackage by reflection and asserts that it returns false;
        // each answer records the message shown and replies with the given result.
        Answering(() => Assert.False((bool)f.GetType().GetMethod("ImportPackage", F).Invoke(f, new object[] { package })), answers.Select(a => Said(said, a)).ToArray());
        return said;
    }

    [Fact]
    public void ThePackageOfTheCommandLineIsImportedIntoTheActiveDatabaseWhenConfirmed()
    {
        string wpk = Temp("other.wpk");
        // A real package of Other's configuration, made with the form assembly's package writer,
        // holds the status Extra that P046 lacks.
        new JTXConfigManager::ESRI.ArcGIS.JTXUI.WorkflowManagerPackage().Create(wpk, Db("Other"));
        // Yes confirms the import into P046, the active database, and OK closes the completion
        // message, which names P046's log path.
        Assert.Equal(new[] { string.Format(Res.ConfirmPackageImport, wpk, "P046"), string.Format(Res.ImportCompleted, ((IJTXLocalSettings)Db("P046").ConfigurationManager).LogPath) },
            ImportPackage(wpk, DialogResult.Yes, DialogResult.OK));
        Assert.NotNull(Db("P046").ConfigurationManager.GetStatus("Extra"));
    }

    [Fact]
    public void TheCommandLinePackageIsRefusedForAnotherFileTypeAMissingFileOrANonAdministratorAndLeftWhenDeclined()
    {
        string wpk = Temp("other.wpk");
        // A .jxl path is refused with the must-be-package message.
        Assert.Equal(new[] { Res.InputMustBePackage }, ImportPackage(Temp("config.jxl"), DialogResult.OK));
        // other.wpk has not been created yet, so this call reports it as missing.
        Assert.Equal(new[] { string.Format(Res.PackageNotFound, wpk) }, ImportPackage(wpk, DialogResult.OK));
        new JTXConfigManager::ESRI.ArcGIS.JTXUI.WorkflowManagerPackage().Create(wpk, Db("Other"));
        // No at the confirmation imports nothing, so P046 still has no Extra.
        ImportPackage(wpk, DialogResult.No);
        Assert.Null(Db("P046").ConfigurationManager.GetStatus("Extra"));
        ((IJTXUser3)Db("P046").ConfigurationManager.GetUser(Environment.UserName)).IsAdministrator = false;
        ConfigurationCache.InvalidateCache();
        Assert.Equal(new[] { Res.UserIsNotAdmin }, ImportPackage(wpk, DialogResult.OK));
    }

    /// <summary>The replication tools of the sample toolbox run through the geoprocessor stand-in, which does no tool's work.</summary>
    [Fact]
    public void ReplicationStoresItsNodesRunsItsToolsAndClearsTheReplica()
    {
        // Points the ArcGIS install directory value at the test output folder, where the
        // replication tools are then looked up.
        Set(Registry.LocalMachine, Constants.SOFTWARE_ARCGIS_KEY, Constants.ARCGIS_INSTALLDIR_KEY, AppDomain.CurrentDomain.BaseDirectory);
        var said = new List<string>();
        // Each status dialog is recorded as its title, the status label and the trimmed message
        // text, joined by ": ".
        Func<Form, DialogResult> status = dialog => { said.Add(dialog.Text + ": " + Get<Label>(dialog, "lblStatus").Text + ": " + Get<TextBox>(dialog, "txtMessages").Text.Trim()); return DialogResult.OK; };
        Select("P046");
        // The answers in turn: the replication form (scripted below, then cancelled), the
        // save-pending-changes message, the create and sync status dialogs, and the delete
        // confirmation answered Yes.
        Click<ManageReplicationCommand>(form =>
        {
            DataGridView grid = Get<DataGridView>(form, "dataGridView");
            Assert.Equal("P046", grid.Rows[0].Cells["colDatabaseName"].Value);
            // Row 0 holds the current database and gets the parent URL; row 1, added with the
            // toolbar, becomes the child with its URL and replica type true.
            grid.Rows[0].Cells["colServerURL"].Value = "http://parent";
            Get<ToolStripButton>(form, "btnAddRow").PerformClick();
            grid.Rows[1].Cells["colDatabaseName"].Value = "Child";
            grid.Rows[1].Cells["colServerURL"].Value = "http://child";
            grid.Rows[1].Cells["colReplicaType"].Value = true;
            // Creating the replica first saves the pending rows (the first message), so both nodes
            // are stored, as the Nodes check shows, and the tool runs.
            Get<ToolStripButton>(form, "btnCreateReplica").PerformClick();
            Assert.Equal(new[] { "P046", "Child" }, Nodes("P046"));
            // Sync uses the same two rows; its tool call ends with DateTime.MinValue written in
            // the invariant culture, which the expected text repeats.
            Get<ToolStripButton>(form, "btnSync").PerformClick();
            grid.Rows[1].Selected = true;
            // Deleting the selected child row asks for confirmation; Yes removes its node, so only
            // P046 is left once the form is cancelled.
            Get<ToolStripButton>(form, "btnDelete").PerformClick();
            return DialogResult.Cancel;
        }, Said(said), status, status, Said(said, DialogResult.Yes));
        // The expected tool calls show the argument order: parent name, parent URL, child name,
        // replica type, child URL.
        Assert.Equal(new[] { Res.SavePendingChanges,
            Res.ReplicationCreateReplica + ": " + Res.ReplicationCreateReplicaSuccess + ": Executing: CreateJobDataReplica P046 http://parent Child true http://child" + Environment.NewLine + "Succeeded.",
            Res.ReplicationSyncReplica + ": " + Res.ReplicationSyncReplicaSuccess + ": Executing: SynchronizeJobData P046 http://parent Child true http://child " + DateTime.MinValue.ToString(System.Globalization.CultureInfo.InvariantCulture) + Environment.NewLine + "Succeeded.",
            Res.ConfirmDeleteReplicationNodes }, said);
        Assert.Equal(new[] { "P046" }, Nodes("P046"));
    }

    /// <summary>What the replication nodes of the database are named.</summary>
    static IEnumerable<string> Nodes(string alias) => Db(alias).ConfigurationManager is IJTXConfiguration3 c ? Enumerable.Range(0, c.ReplicationNodes.Count).Select(i => c.ReplicationNodes[i].Name) : null;

    [Fact]
    public void CreatingAReplicaWithARowThatCannotBeSavedStopsAtItsMessage()
    {
        Set(Registry.LocalMachine, Constants.SOFTWARE_ARCGIS_KEY, Constants.ARCGIS_INSTALLDIR_KEY, AppDomain.CurrentDomain.BaseDirectory);
        var said = new List<string>();
        Select("P046");
        Click<ManageReplicationCommand>(form =>
        {
            DataGridView grid = Get<DataGridView>(form, "dataGridView");
            // The child row has a name but no server URL, so the save that comes before creating
            // the replica stops with ServerURLRequired and stores no node, not even P046's.
            grid.Rows[0].Cells["colServerURL"].Value = "http://parent";
            Get<ToolStripButton>(form, "btnAddRow").PerformClick();
            grid.Rows[1].Cells["colDatabaseName"].Value = "Child";
            Get<ToolStripButton>(form, "btnCreateReplica").PerformClick();
            return DialogResult.Cancel;
        }, Said(said), Said(said));
        Assert.Equal(new[] { Res.SavePendingChanges, Res.ServerURLRequired }, said);
        Assert.Empty(Nodes("P046"));
    }

    [Fact]
    public void SynchronizingWithANewRowThatCannotBeSavedStopsAtItsMessage()
    {
        Set(Registry.LocalMachine, Constants.SOFTWARE_ARCGIS_KEY, Constants.ARCGIS_INSTALLDIR_KEY, AppDomain.CurrentDomain.BaseDirectory);
        var said = new List<string>();
        Select("P046");
        Click<ManageReplicationCommand>(form =>
        {
            DataGridView grid = Get<DataGridView>(form, "dataGridView");
            grid.Rows[0].Cells["colServerURL"].Value = "http://parent";
            Get<ToolStripButton>(form, "btnAddRow").PerformClick();
            grid.Rows[1].Cells["colDatabaseName"].Value = "Child";
            grid.Rows[1].Cells["colServerURL"].Value = "http://child";
            // Save stores both complete rows; the blank row added after it makes sync's save stop
            // with RepositoryNameRequired, and the two saved nodes stay.
            Get<ToolStripButton>(form, "btnSave").PerformClick();
            Get<ToolStripButton>(form, "btnAddRow").PerformClick();
            Get<ToolStripButton>(form, "btnSync").PerformClick();
            return DialogResult.Cancel;
        }, Said(said), Said(said));
        Assert.Equal(new[] { Res.SavePendingChanges, Res.RepositoryNameRequired }, said);
        Assert.Equal(new[] { "P046", "Child" }, Nodes("P046"));
    }

    /// <summary>The directory is the one .ci/run loads into slapd on this machine (.ci/directory.ldif).</summary>
    [Fact]
    public void DomainUsersAreListedAndTheCheckedOnesTheDatabaseLacksAreAdded()
    {
        IEnumerable<string> listed = null;
        Select("P046");
        // OK is pressed only after the search and the ticking done in the same step; every listed
        // user except dan is ticked.
        Click<ImportADCommand>(Press("cmdOK", form =>
        {
            // The domain text joins the host and the base DN with a slash.
            Get<TextBox>(form, "txtDomain").Text = "localhost/dc=example,dc=local";
            Get<Button>(form, "cmdSearch").PerformClick();
            var items = Get<ListView>(form, "lvwUsers").Items.Cast<ListViewItem>().ToList();
            // Each row becomes its subitems joined with |, sorted so the assert does not depend on
            // the order of the search results.
            listed = items.Select(i => string.Join("|", i.SubItems.Cast<ListViewItem.ListViewSubItem>().Select(s => s.Text))).OrderBy(x => x).ToList();
            items.Where(i => i.Text != "dan").ToList().ForEach(i => i.Checked = true);
        }));
        // The search lists alice, carol and dan; bob does not appear.
        Assert.Equal(new[] { "alice|Alice Martin|alice@example.local", "carol|Carol Reyes|carol@example.local", "dan|Dan Okafor|dan@example.local" }, listed);
        // alice was ticked but is already in the database, so her row keeps its old form, without
        // an email, while carol is appended with every attribute the directory gives.
        Assert.Equal(new[] { Environment.UserName, "alice", "bob", "carol" }, Store("P046").Rows("Users").Select(u => (string)u.Attribute("name")));
        Assert.Equal("<User name=\"carol\" firstName=\"Carol\" lastName=\"Reyes\" fullName=\"Carol Reyes\" email=\"carol@example.local\" />", Store("P046").Find("Users", "name", "carol").ToString());
        Assert.Null(Store("P046").Find("Users", "name", "alice").Attribute("email"));
    }

    [Fact]
    public void AnImportLeftAtItsConflictsChangesNothingAndClearingFirstRemovesWhatTheFileDoesNotHold()
    {
        Select("P046");
        // The export's one message is answered OK without being recorded.
        Click<ExportConfigurationCommand>(Choose(Temp("config.jxl")), box => DialogResult.OK);
        Select("Other");
        // Cancel at the conflict list stops the import: no hold type arrives, and the workspace is
        // left outside a transaction.
        Click<ImportConfigurationCommand>(Choose(Temp("config.jxl")), Press("cmdCancel"));
        Assert.Null(Store("Other").Find("JTX_HOLD_TYPES", "HOLD_TYPE_NAME", "Waiting for data"));
        Assert.False(((ESRI.ArcGIS.Geodatabase.ITransactions)f.GetCurrentDatabase().JTXWorkspace).InTransaction);

        // Emptying Other's maps removes the map document conflicts, so item 0 of the next conflict
        // list is the missing table, which is resolved by skipping it.
        Store("Other").Document.Root.Element("JTX_MAPS").RemoveNodes();
        Click<ImportConfigurationCommand>(Choose(Temp("config.jxl")), Press("cmdOK", form =>
        {
            Get<ListView>(form, "lvwConflicts").Items[0].Selected = true;
            Get<Button>(form, "cmdResolve").PerformClick();
        }),
            Press("cmdResolve", form => Get<CheckBox>(form, "chkSkipTable").Checked = true), box => DialogResult.Yes, box => DialogResult.OK);
        IJTXDatabase other = Db("Other");
        Assert.Null(other.ConfigurationManager.GetStatus("Extra"));
        Assert.NotNull(((JTXDatabase)other).Store.Find("JTX_HOLD_TYPES", "HOLD_TYPE_NAME", "Waiting for data"));
        Assert.True(((IJTXUser3)other.ConfigurationManager.GetUser(Environment.UserName)).IsAdministrator);
    }

    [Fact]
    public void AnImportCancelledAtTheClearDatabasePromptChangesNothingAndEndsItsTransaction()
    {
        Select("P046");
        Click<ExportConfigurationCommand>(Choose(Temp("config.jxl")), box => DialogResult.OK);
        Select("Other");
        Store("Other").Document.Root.Element("JTX_MAPS").RemoveNodes();
        Click<ImportConfigurationCommand>(Choose(Temp("config.jxl")), Press("cmdOK", form =>
        {
            Get<ListView>(form, "lvwConflicts").Items[0].Selected = true;
            Get<Button>(form, "cmdResolve").PerformClick();
        }),
            Press("cmdResolve", form => Get<CheckBox>(form, "chkSkipTable").Checked = true), box => DialogResult.Cancel);
        Assert.False(((ESRI.ArcGIS.Geodatabase.ITransactions)f.GetCurrentDatabase().JTXWorkspace).InTransaction);
        Assert.Null(Store("Other").Find("JTX_HOLD_TYPES", "HOLD_TYPE_NAME", "Waiting for data"));
    }

    [Fact]
    public void AnObjectImportedOrSentAndLeftAtItsConflictsEndsItsTransaction()
    {
        // Selecting Other makes it the current database, whose workspace is the one checked.
        Func<bool> inTransaction = () => { Select("Other"); return ((ESRI.ArcGIS.Geodatabase.ITransactions)f.GetCurrentDatabase().JTXWorkspace).InTransaction; };
        Select(In("P046", Res.MapsFolder) + "\\City Base");
        Click<ExportObjectCommand>(Choose(Temp("map.jxl")), box => DialogResult.OK);
        Select(In("Other", Res.MapsFolder));
        // Cancel at the conflict dialog of the object import.
        Click<ImportObjectCommand>(Choose(Temp("map.jxl")), Press("cmdCancel"));
        Assert.False(inTransaction());

        Select(In("P046", Res.MapsFolder) + "\\City Base");
        ContextMenuStrip menu = Tree.ContextMenuStrip;
        menu.GetType().GetMethod("OnOpening", F).Invoke(menu, new object[] { new System.ComponentModel.CancelEventArgs() });
        var sendTo = (ToolStripMenuItem)menu.Items.Cast<ToolStripItem>().Single(i => i.Text == Res.SendTo);
        // Sending the map to Other stops at its conflicts too; the OK answers the message shown
        // after the cancel.
        Answering(sendTo.DropDownItems.Cast<ToolStripItem>().Single(i => i.Text == "Other").PerformClick, Press("cmdCancel"), box => DialogResult.OK);
        Assert.False(inTransaction());
    }

    [Fact]
    public void AnObjectOfAnotherKindOrAFileThatIsNoPackageIsRefusedWithTheCodesMessage()
    {
        var said = new List<string>();
        Select(In("P046", HoldTypes) + "\\Waiting for data");
        Click<ExportObjectCommand>(Choose(Temp("hold.jxl")), box => DialogResult.OK);
        Select(In("Other", Res.JobComponentsFolder, Res.StatusTypesFolder));
        // A hold type file imported with the status folder selected is refused with
        // ImportNotValid1.
        Click<ImportObjectCommand>(Choose(Temp("hold.jxl")), Said(said));
        // A copy of the .jxl under a .wpk name holds text rather than an archive, so the package
        // import fails with ImportPkgError, and Other gets no hold type.
        File.Copy(Temp("hold.jxl"), Temp("hold.wpk"));
        Select("Other");
        Click<ImportPackageCommand>(Choose(Temp("hold.wpk")), Said(said));
        Assert.Equal(new[] { Res.ImportNotValid1, Res.ImportPkgError }, said);
        Assert.Null(Store("Other").Find("JTX_HOLD_TYPES", "HOLD_TYPE_NAME", "Waiting for data"));
    }
}
