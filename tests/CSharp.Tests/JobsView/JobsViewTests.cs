/*
 * Runs the Jobs view end to end against a private copy of the sample database. Each test calls
 * Open, which writes a patched database copy into a temporary folder, points the registry's
 * connection path at it and docks the client on a form. Registry values and the user's layout copy
 * are changed only through steps that push an undo action onto m_restore, and Dispose runs those
 * actions before it deletes the folder. Modal dialogs are handled on Application.Idle by
 * AnswerDialog, which records each one and applies the next action queued with Answer, so a test
 * queues its answers before the click that opens the dialogs. Private fields and handlers are
 * reached by reflection to click tree nodes, grid rows, menus and tabs, and the assertions then
 * read the grid, the job store and the history table.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using Infragistics.Win.UltraWinGrid;
using Infragistics.Win.UltraWinTree;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// The jobs of 008: the Jobs view as the client loads it (JTXApplication on a copy of the stand-in's sample database
/// whose administrator root is the user running the tests, JTXMainControl creating the view and its panels from the
/// program's jtxuiconfig.xml).
/// </summary>
[Collection("WinForms")]
public class JobsViewTests : IDisposable
{
    /// <summary>
    /// Non-public instance members. Every reflective lookup of a private field or protected handler
    /// here uses it, except the static keyboard field read in ClickRow.
    /// </summary>
    const BindingFlags F = BindingFlags.NonPublic | BindingFlags.Instance;
    /// <summary>
    /// One folder per test instance, made unique by a GUID in "N" form (32 hex digits, no dashes).
    /// It holds the connection file, the database copy and any exported or copied files, and
    /// Dispose deletes it recursively.
    /// </summary>
    readonly string m_dir = Path.Combine(Path.GetTempPath(), "P008_" + Guid.NewGuid().ToString("N"));
    /// <summary>
    /// Undo actions added by the constructor and by Set. Dispose runs them in the order they were
    /// added.
    /// </summary>
    readonly List<Action> m_restore = new List<Action>();
    /// <summary>
    /// Hosts the main control, which Open docks to fill the form. Dispose disposes the form and,
    /// with it, the controls still on it.
    /// </summary>
    readonly Form m_form = new Form { ClientSize = new Size(1000, 700) };
    /// <summary>
    /// One entry per dialog seen, as "title: message", plus an "answer failed: ..." entry for each
    /// answer that threw. Tests split an entry on its first ": " to compare the message with a
    /// resource string.
    /// </summary>
    readonly List<string> m_dialogs = new List<string>();
    /// <summary>
    /// Answers are taken first in, first out, one per dialog. When the queue is empty, the dialog
    /// is cancelled.
    /// </summary>
    readonly Queue<Action<Form>> m_answers = new Queue<Action<Form>>();
    /// <summary>
    /// Dialogs already answered while they are still visible. Seeing one of them again means the
    /// answer did not close it.
    /// </summary>
    readonly HashSet<Form> m_answered = new HashSet<Form>();
    /// <summary>
    /// Set by Open. The View, Contents, Tree and Grid helpers read through it, so they only work
    /// after Open.
    /// </summary>
    JTXApplication m_app;

    public JobsViewTests()
    {
        // The folder must exist before the connection file and, later, the database copy are
        // written into it.
        Directory.CreateDirectory(m_dir);
        // The connection file names P008.xml as its data file. Open writes that file just before
        // it creates the application.
        File.WriteAllText(Path.Combine(m_dir, "P008.jtc"), "<JTXConnection dataFile=\"P008.xml\"/>");
        // The client looks for connections in the temporary folder. Set records the old value so
        // that Dispose can put it back.
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        // A null value makes Set delete InstallDir for the test's lifetime. Dispose puts back
        // whatever was there before.
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", null);
        // The user's own copy of jtxuiconfig.xml under application data. It is the file that
        // Shutdown writes the layout to.
        string copy = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER, "jtxuiconfig.xml");
        // The existing copy is kept as bytes so that it can be written back exactly.
        byte[] kept = File.Exists(copy) ? File.ReadAllBytes(copy) : null;
        // With no user copy, Open loads the program's jtxuiconfig.xml. File.Delete does not throw
        // when the file is absent.
        File.Delete(copy);
        // The restore action writes the kept bytes back, or removes the copy this test created if
        // there was none before.
        m_restore.Add(() => { if (kept != null) File.WriteAllBytes(copy, kept); else File.Delete(copy); });
        // Drops any configuration cached by an earlier test, so that this test's database is read
        // afresh.
        ConfigurationCache.InvalidateCache();
        // A modal dialog runs its own message loop, and that loop raises Idle. AnswerDialog
        // therefore runs while the test thread is blocked inside ShowDialog.
        Application.Idle += AnswerDialog;
    }

    public void Dispose()
    {
        // Unhooked first, so that no dialog raised during teardown is answered from a queue left
        // over from the test.
        Application.Idle -= AnswerDialog;
        // Disposing the form also disposes the main control and its panels before the registry and
        // configuration are restored.
        m_form.Dispose();
        // Runs the undo actions of the constructor and of every Set call, in the order they were
        // added.
        m_restore.ForEach(a => a());
        // Invalidated again so that the next test does not reuse configuration read from this
        // test's database.
        ConfigurationCache.InvalidateCache();
        // Recursive delete removes the connection file, the database copies and any exported or
        // attachment files.
        Directory.Delete(m_dir, true);
    }

    /// <summary>
    /// Creates the key if it is missing. A null value deletes the name, and any other value is
    /// written. The old value is captured before the change.
    /// </summary>
    void Set(RegistryKey root, string path, string name, object value)
    {
        using (RegistryKey key = root.CreateSubKey(path))
        {
            // GetValue returns null when the name is absent, and the restore action treats null as
            // "delete the name".
            object old = key.GetValue(name);
            // The restore action reopens the key, because this handle is closed by the using block
            // long before Dispose runs.
            m_restore.Add(() => { using (RegistryKey k = root.CreateSubKey(path)) if (old == null) k.DeleteValue(name, false); else k.SetValue(name, old); });
            // DeleteValue with false does not throw when the name is already absent.
            if (value == null) key.DeleteValue(name, false); else key.SetValue(name, value);
        }
    }

    /// <summary>
    /// Each modal dialog is noted ("title: message") and answered in turn; one not expected is cancelled, and so is one
    /// still open after its answer.
    /// </summary>
    void AnswerDialog(object sender, EventArgs e)
    {
        // The last visible modal form in OpenForms is taken to be the dialog whose loop is now
        // running.
        Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal);
        // Idle also fires when no dialog is open, for example inside DoEvents. Then there is
        // nothing to answer.
        if (f == null) return;
        // HashSet.Add returns false for a form already answered. If it is still visible, its
        // answer did not close it, so the form is cancelled to end its loop.
        if (!m_answered.Add(f))
        {
            f.DialogResult = DialogResult.Cancel;
            return;
        }
        // The handler unhooks itself once the form hides and drops the form from m_answered, so a
        // form shown again later gets a fresh answer.
        EventHandler hidden = null;
        hidden = (o, a) => { if (!f.Visible) { m_answered.Remove(f); f.VisibleChanged -= hidden; } };
        f.VisibleChanged += hidden;
        // The message comes from a private msgbox_text field. For forms without that field, the
        // null-conditional gives null, which concatenates as empty, so the entry is "title: ".
        m_dialogs.Add(f.Text + ": " + f.GetType().GetField("msgbox_text", F)?.GetValue(f));
        try
        {
            // Each dialog takes exactly one queued answer, in the order the dialogs appear.
            if (m_answers.Count > 0) m_answers.Dequeue()(f);
            else f.DialogResult = DialogResult.Cancel;
        }
        catch (Exception ex)
        {
            // A throwing answer, such as a failed Assert inside it, is recorded and the dialog
            // cancelled. The exception therefore never leaves the Idle handler, and the test fails
            // later on its own assertions.
            m_dialogs.Add("answer failed: " + ex.Message);
            f.DialogResult = DialogResult.Cancel;
        }
    }

    /// <summary>
    /// Must be called before the action that opens the dialog, because that action does not return
    /// until the dialog closes.
    /// </summary>
    void Answer(Action<Form> act) => m_answers.Enqueue(act);

    /// <summary>
    /// The client on a copy of the sample database in which the user running the tests is the sample user named (root:
    /// the administrator) and job 1 is assigned to root.
    /// </summary>
    JTXJobView Open(string user = "root", string auxProps = "", string tables = "", string aois = "")
    {
        // Patches the sample XML as text. Job 1 is reassigned to root, auxProps is added inside
        // JTX_AUX_PROPS, aois fills the empty area element and tables is appended before the
        // root's closing tag. A pattern that is not found leaves the text unchanged.
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml"))
            .Replace("ASSIGNED_TO=\"alice\" OWNED_BY=\"root\"", "ASSIGNED_TO=\"root\" OWNED_BY=\"root\"").Replace("<JTX_AUX_PROPS>", "<JTX_AUX_PROPS>" + auxProps).Replace("<JTX_JOBS_AOI shapeType=\"Polygon\"/>", "<JTX_JOBS_AOI shapeType=\"Polygon\">" + aois + "</JTX_JOBS_AOI>").Replace("</JTXData>", tables + "</JTXData>");
        // For another user, every quoted root becomes admin first, so that the replacement below
        // gives the current account only that user's rows. For example, Open with another name
        // turns root into admin and that name into Environment.UserName.
        if (user != "root") data = data.Replace("\"root\"", "\"admin\"");
        // The copy is overwritten if it already exists. It is placed beside the database copy in
        // the connection folder.
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleData.xml"), Path.Combine(m_dir, "SampleData.xml"), true);
        // The named sample user becomes the account running the tests, so the client logs in as
        // that user.
        File.WriteAllText(Path.Combine(m_dir, "P008.xml"), data.Replace("\"" + user + "\"", "\"" + Environment.UserName + "\""));
        // The second argument is the same name as the connection file written by the constructor.
        m_app = new JTXApplication(m_form, "P008");
        var control = new JTXMainControl { Dock = DockStyle.Fill };
        m_form.Controls.Add(control);
        // Attach creates the view and its panels from the configuration and selects the Jobs view
        // as the current one.
        control.Attach(m_app);
        // Showing the form creates the window handles, so that node bounds, cell rectangles and
        // events work.
        m_form.Show();
        return (JTXJobView)m_app.CurrentView;
    }

    /// <summary>
    /// Type.GetField with these flags finds private fields declared on the object's runtime type
    /// only, not on its base classes. GetBase covers those.
    /// </summary>
    static object Get(object o, string field) => o.GetType().GetField(field, F).GetValue(o);
    /// <summary>
    /// Calls a protected On... handler directly with hand-made event arguments, in place of real
    /// mouse or focus input.
    /// </summary>
    static void Raise(Control c, string handler, EventArgs e) => c.GetType().GetMethod(handler, F).Invoke(c, new object[] { e });
    /// <summary>
    /// Searches all descendants by Name. Indexing [0] throws when no control has that name.
    /// </summary>
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];

    /// <summary>
    /// Reads the client's own resource strings, so that assertions follow its messages and
    /// captions.
    /// </summary>
    static string UIText(string name) => new System.Resources.ResourceManager("ESRI.ArcGIS.JTXUI.Properties.Resources", typeof(panelView).Assembly).GetString(name);
    panelView View => (panelView)m_app.CurrentView.ViewPanel;
    panelContents Contents => (panelContents)m_app.CurrentView.ContentsPanel;
    UltraTree Tree => (UltraTree)Get(Contents, "m_tree");
    /// <summary>
    /// Single throws unless the view has exactly one results list panel.
    /// </summary>
    UltraGrid Grid => (UltraGrid)Get(View.JobResultsPanels.OfType<subpanelResultsList>().Single(), "m_jobQueryGrid");
    /// <summary>
    /// Cell values in the grid's current row order, as strings. A null cell stays null.
    /// </summary>
    string[] Column(string key) => Grid.Rows.Select(r => r.Cells[key].Value?.ToString()).ToArray();
    /// <summary>
    /// First match in a depth-first, pre-order walk over every root node. First throws when no node
    /// has that text.
    /// </summary>
    UltraTreeNode Node(string text) => Tree.Nodes.SelectMany(Flatten).First(n => n.Text == text);
    static IEnumerable<UltraTreeNode> Flatten(UltraTreeNode n) => new[] { n }.Concat(n.Nodes.SelectMany(Flatten));

    /// <summary>A left or right click on the node of the query tree; a right click opens its menu, whose item is then clicked.</summary>
    void Click(UltraTreeNode node, string menuItem = null)
    {
        // EnsureVisible expands the parents and scrolls, and DoEvents lets the tree lay out, so
        // that Bounds holds the node's current position.
        node.EnsureVisible();
        Application.DoEvents();
        Rectangle r = node.Bounds;
        // Clicks 2 pixels inside the node, at half its height. A right click is used only when a
        // menu item is to follow.
        Raise(Tree, "OnMouseClick", new MouseEventArgs(menuItem == null ? MouseButtons.Left : MouseButtons.Right, 1, r.X + 2, r.Y + r.Height / 2, 0));
        if (menuItem == null) return;
        // The menu that the right click opened on the contents panel. It is closed, and its item
        // is then clicked directly.
        var menu = (ContextMenuStrip)Get(Contents, "contextMenu_jobQuery");
        menu.Close();
        // Looks at the top-level items and one level of their drop-down items. Single by Name
        // throws on zero or several matches.
        var item = menu.Items.OfType<ToolStripMenuItem>().SelectMany(i => new[] { i }.Concat(i.DropDownItems.OfType<ToolStripMenuItem>())).Single(i => i.Name == menuItem);
        // Available is false when the menu hid the item, or its parent, for the clicked node.
        Assert.True(item.Available && (item.OwnerItem?.Available ?? true), menuItem + " is offered");
        item.PerformClick();
    }

    [Fact]
    public void TheSavedQueryAndATemporarySearchListTheirJobsInTheResults()
    {
        Open();
        Click(Node("All jobs"));
        Assert.Equal(new[] { "Parcel split", "Hydrant survey", "Parcel split (review)" }, Column("Job Name"));
        // The first number in the status message is the job count. The sample has three jobs.
        Assert.Equal("3", System.Text.RegularExpressions.Regex.Match(m_app.StatusMessage, "[0-9]+").Value);

        IJTXQuery query = m_app.CurrentDatabase.CreateQuery();
        query.FieldNames = "JOB_ID,JOB_NAME";
        query.WhereClause = "JOB_TYPE_ID = 1";
        // With an empty name, the search is listed under the SearchResultCount text numbered 1, as
        // the first search of the session.
        Contents.AddSearchQuery(new TempJobQuery(query), "");
        // Asserts from here on read the JOB_NAME column named by the query's field list, not the
        // configured "Job Name" caption.
        Click(Node(string.Format(UIText("SearchResultCount"), 1)));
        Assert.Equal(new[] { "Parcel split", "Parcel split (review)" }, Column("JOB_NAME"));
        Assert.Equal(2, Grid.Rows.Count);

        // A named search is listed under its own name.
        Contents.AddSearchQuery(new TempJobQuery(query), "Parcel jobs");
        Click(Node("Parcel jobs"));
        Assert.Equal(2, Grid.Rows.Count);
    }

    [Fact]
    public void AQueryOrdersNumbersAsNumbersAndDatesInTimeOrder()
    {
        Open();
        IJTXJob job = Job(3);
        // Only job 3 has its due date set and stored here. The expected order below follows the
        // dates as times, not as text.
        job.DueDate = new DateTime(2025, 12, 1);
        job.Store();
        IJTXQuery query = m_app.CurrentDatabase.CreateQuery();
        query.FieldNames = "JOB_ID,JOB_NAME,DUE_DATE";
        query.OrderBy = "DUE_DATE DESC";
        Contents.AddSearchQuery(new TempJobQuery(query), "");
        Click(Node(string.Format(UIText("SearchResultCount"), 1)));
        Assert.Equal(new[] { "Hydrant survey", "Parcel split", "Parcel split (review)" }, Column("JOB_NAME"));

        // Jobs 4 to 11 bring the IDs to two digits. Sorted as text, "10" and "11" would come right
        // after "1"; sorted as numbers they come after 9, as asserted below.
        for (int i = 4; i <= 11; i++)
            ((IJTXJobManager2)m_app.CurrentDatabase.JobManager).CreateJob(m_app.CurrentDatabase.ConfigurationManager.GetJobType("Parcel Edit"), 0, false);
        Click(Node("All jobs"));
        // Range(4, 8) gives 4 to 11, one for each job created above.
        Assert.Equal(new[] { "Parcel split", "Hydrant survey", "Parcel split (review)" }.Concat(Enumerable.Range(4, 8).Select(i => "Parcel Edit " + i)), Column("Job Name"));
    }

    /// <summary>Types the file name into the open or save dialog and clicks its button.</summary>
    static void ChooseFile(Form dialog, string path)
    {
        // The dialog form holds its file dialog in a private owner field. The file name box and
        // the open or save button are private fields of FileDialog itself.
        var owner = (FileDialog)dialog.GetType().GetField("owner", F).GetValue(dialog);
        ((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", F).GetValue(owner)).Text = path;
        ((Button)typeof(FileDialog).GetField("openSaveButton", F).GetValue(owner)).PerformClick();
    }

    void ResultsMenu(string item, string dropDownItem = null)
    {
        var list = View.JobResultsPanels.OfType<subpanelResultsList>().Single();
        // A right mouse-up at (5, 5) opens the results list's context menu, which updates which
        // items are enabled. The menu is then closed and its item clicked directly.
        Raise(Grid, "OnMouseUp", new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
        var menu = (ContextMenuStrip)Get(list, "contextMenuStrip");
        menu.Close();
        // Items.Find searches sub-menus too. Indexing [0] throws when no item has that name.
        var menuItem = (ToolStripMenuItem)menu.Items.Find(item, true)[0];
        if (dropDownItem == null) menuItem.PerformClick();
        else menuItem.DropDownItems.Cast<ToolStripItem>().Single(x => x.Text == dropDownItem).PerformClick();
    }

    [Fact]
    public void TheResultsAreGroupedUngroupedAndSortedByAColumn()
    {
        Open();
        IJTXQuery query = m_app.CurrentDatabase.CreateQuery();
        query.FieldNames = "JOB_ID,JOB_NAME,DESCRIPTION";
        Contents.AddSearchQuery(new TempJobQuery(query), "");
        Click(Node(string.Format(UIText("SearchResultCount"), 1)));
        // Grouped by DESCRIPTION, the rows come in group order, which puts Hydrant survey first.
        ResultsMenu("menuItem_groupColumns", "DESCRIPTION");
        Assert.Equal(new[] { "Hydrant survey", "Parcel split", "Parcel split (review)" }, Column("JOB_NAME"));
        // Without groups, the rows fall back to the order in which the query lists them.
        ResultsMenu("menuItem_ungroupColumns");
        Assert.Equal(new[] { "Parcel split", "Hydrant survey", "Parcel split (review)" }, Column("JOB_NAME"));

        // Two clicks on the JOB_NAME header sort it ascending and then descending. Row index -1
        // marks the header in DataGridView's cell mouse arguments.
        for (int i = 0; i < 2; i++)
            Raise(Grid, "OnColumnHeaderMouseClick", new DataGridViewCellMouseEventArgs(((DataGridView)Grid).Columns["JOB_NAME"].Index, -1, 5, 5, new MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)));
        // Descending by name: "Parcel split (review)" sorts after "Parcel split" as text, so it
        // comes first.
        Assert.Equal(new[] { "Parcel split (review)", "Parcel split", "Hydrant survey" }, Column("JOB_NAME"));
        // Run again, the query lists all its jobs, still sorted on the clicked column.
        Click(Node(string.Format(UIText("SearchResultCount"), 1)));
        // The column sort is kept when the same query runs again.
        Assert.Equal(new[] { "Parcel split (review)", "Parcel split", "Hydrant survey" }, Column("JOB_NAME"));
    }

    /// <summary>A click on the first cell of the results' row, Ctrl held as Mono's X11 keyboard holds it when asked.</summary>
    void ClickRow(int row, bool ctrl = false)
    {
        // The X11 keyboard is a static field of the backend type. GetType returns null where that
        // backend is absent, and the next call then throws.
        object keyboard = typeof(Control).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Keyboard", BindingFlags.NonPublic | BindingFlags.Static).GetValue(null);
        // The backend's table of key states, indexed by key code.
        byte[] keys = (byte[])keyboard.GetType().GetField("key_state_table", F).GetValue(keyboard);
        // Column 0 of the row. The click lands 2 pixels inside its top-left corner.
        Rectangle cell = ((DataGridView)Grid).GetCellDisplayRectangle(0, row, false);
        // Ctrl is marked as held only while the mouse-down is handled.
        keys[(int)Keys.ControlKey] = (byte)(ctrl ? 0x80 : 0);
        // The finally block clears the Ctrl entry even when the handler throws, so later clicks
        // are not seen as Ctrl clicks.
        try { Raise(Grid, "OnMouseDown", new MouseEventArgs(MouseButtons.Left, 1, cell.X + 2, cell.Y + 2, 0)); }
        finally { keys[(int)Keys.ControlKey] = 0; }
    }

    [Fact]
    public void ACtrlClickAddsAJobToTheSelection()
    {
        Open();
        Click(Node("All jobs"));
        // All jobs lists jobs by ID, so rows 1 and 2 are jobs 2 and 3.
        ClickRow(1);
        ClickRow(2, ctrl: true);
        // The Ctrl click adds job 3 to the selection of job 2 instead of replacing it.
        Assert.Equal(new[] { 2, 3 }, ((IJTXJobViewPanel)View).SelectedJobs.Select(j => j.ID));
    }

    [Fact]
    public void TheDefaultQueryIsSetRunsWhenTheViewLoadsAndIsCleared()
    {
        // The per-user default query is kept under this key, in a value named after the
        // connection.
        string key = Constants.CURRENT_USER_JTX_KEY + "\\DefaultQuery";
        // The value is removed for this test and restored by Dispose, so no earlier default runs
        // when the view loads.
        Set(Registry.CurrentUser, key, "P008", null);
        Open();
        // With no default query, nothing runs when the view loads, so the results are empty.
        Assert.Equal(0, Grid.Rows.Count);
        Click(Node("All jobs"), "menuItem_makeDefault");
        // Making the node the default stores 1 under the connection's name.
        Assert.Equal(1, Registry.CurrentUser.OpenSubKey(key).GetValue("P008"));

        // Attaching the contents panel again loads the tree as at start-up, which runs the default
        // query and selects its node.
        Contents.Attach(m_app, m_app.CurrentView);
        Assert.Equal(3, Grid.Rows.Count);
        Assert.True(Node("All jobs").Selected);
        // The same menu item clears the default, and the value is deleted.
        Click(Node("All jobs"), "menuItem_makeDefault");
        Assert.Null(Registry.CurrentUser.OpenSubKey(key).GetValue("P008"));
    }

    [Fact]
    public void TheResultsOfAQueryAreExportedToCsv()
    {
        Open();
        // A search before it: the last query run is then no stored job query, and All jobs is evaluated again.
        Contents.AddSearchQuery(new TempJobQuery(m_app.CurrentDatabase.CreateQuery()), "");
        string csv = Path.Combine(m_dir, "jobs.csv");
        // The first answer fills in the save dialog with the target path. The second closes the
        // message that reports the export.
        Answer(f => ChooseFile(f, csv));
        Answer(f => f.DialogResult = DialogResult.OK);
        Click(Node("All jobs"), "menuItem_exportToCSV");
        string[] lines = File.ReadAllLines(csv);
        Assert.Equal("\"Job ID\",\"Job Name\",\"Assigned To\",\"Due Date\"", lines[0]);
        // Job 1's assignee, reassigned to root in Open, is the account running the tests.
        Assert.StartsWith("\"1\",\"Parcel split\",\"" + Environment.UserName + "\",", lines[1]);
        // One header line and one line per job: 1 + 3 = 4.
        Assert.Equal(4, lines.Length);
        // Splitting with a limit of 2 keeps any ": " inside the message. The last dialog seen is
        // the completion message.
        Assert.Equal(string.Format(UIText("ExportToCSVComplete"), csv), m_dialogs.Last().Split(new[] { ": " }, 2, StringSplitOptions.None)[1]);
    }

    /// <summary>Types the texts into the dialog's text boxes, top down, and clicks OK.</summary>
    static void Accept(Form dialog, params string[] texts)
    {
        // Only text boxes placed directly on the dialog are counted, ordered by their Top. Boxes
        // nested in other containers are not.
        TextBox[] boxes = dialog.Controls.OfType<TextBox>().OrderBy(t => t.Top).ToArray();
        // Fills the first texts.Length boxes. Boxes beyond the texts keep their content, and more
        // texts than boxes throws.
        for (int i = 0; i < texts.Length; i++) boxes[i].Text = texts[i];
        ((Button)dialog.AcceptButton).PerformClick();
    }

    /// <summary>The panel's tab is clicked, so that the panel shows the selected job and becomes the active pane.</summary>
    T ShowTab<T>() where T : Control => (T)ShowTab(typeof(T).Name);

    Control ShowTab(string type)
    {
        // The single job panel whose runtime type has this name.
        Control panel = View.JobPanels.OfType<Control>().Single(p => p.GetType().Name == type);
        Control page = panel;
        while (!(page is TabPage)) page = page.Parent;
        ((TabControl)page.Parent).SelectedTab = (TabPage)page;
        // Enter is raised directly, without moving focus, so that the view treats this panel as
        // the active one.
        Raise(panel, "OnEnter", EventArgs.Empty);
        // Processes the messages posted by the tab change and by Enter before the test goes on.
        Application.DoEvents();
        return panel;
    }

    /// <summary>Selects the job's row in the results of the query All jobs, which lists the jobs by ID.</summary>
    void SelectJob(int jobID)
    {
        // All jobs runs only when the grid is empty. If another query's results are showing, the
        // row is taken from those.
        if (Grid.Rows.Count == 0) Click(Node("All jobs"));
        // Relies on All jobs listing IDs 1, 2, 3 in order with no gaps: job 3 is row 2.
        SelectRow(Grid, jobID - 1);
        Application.DoEvents();
    }

    /// <summary>
    /// Fetches the job from the database on each call, so its values reflect what has been stored.
    /// </summary>
    IJTXJob Job(int id) => m_app.CurrentDatabase.JobManager.GetJob(id);

    [Fact]
    public void AJobsPropertiesAreEditedAndSaved()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab<subpanelProperties>();
        Find<TextBox>(panel, "textBox_jobName").Text = "Parcel split (second review)";
        Find<RichTextBox>(panel, "richTextBox_description").Text = "Second review of job 1";
        Find<ComboBox>(panel, "comboBox_priority").SelectedItem = "High";
        Find<DateTimePicker>(panel, "calendarCombo_dueDate").Value = new DateTime(2026, 3, 16);
        // Index 0 of the data workspace list leaves the job with no active database, as the
        // assertion below shows.
        Find<ComboBox>(panel, "comboDataWS").SelectedIndex = 0;
        // The parent-job prompt takes the job ID as text.
        Answer(f => Accept(f, "2"));
        Find<Button>(panel, "button_selectParentJob").PerformClick();
        Assert.True(View.IsDirty);
        // No job panel keeps an undo history.
        Assert.False(View.CanUndo || View.CanRedo);
        // Save writes the changes of the active panel.
        View.Save();
        IJTXJob job = Job(1);
        // The picked day is stored with 12:00 as its time.
        Assert.Equal(new object[] { "Parcel split (second review)", "Second review of job 1", "High", 2, new DateTime(2026, 3, 16, 12, 0, 0), null },
            new object[] { job.Name, job.Description, job.Priority.Name, job.ParentJob, job.DueDate, ((IJTXJob2)job).ActiveDatabase });
        Assert.False(View.IsDirty);
    }

    /// <summary>The Browse lists are the data workspace's versions; the version prompt creates the job's version under the parent.</summary>
    [Fact]
    public void AParentVersionIsPickedAndTheJobsVersionCreatedUnderIt()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab<subpanelProperties>();
        // The Browse buttons are on the data workspace page of the properties tabs.
        Find<TabControl>(panel, "tabControl_jobProperties").SelectedTab = Find<TabPage>(panel, "tabPage_dataWorkspace");
        // The version list of the data workspace. Its first entry is picked.
        Answer(f =>
        {
            Assert.Equal(new[] { "DEFAULT", "HydrantSurvey2" }, Find<ListView>(f, "m_versionListView").Items.Cast<ListViewItem>().Select(i => i.Text));
            Find<ListView>(f, "m_versionListView").Items[0].Selected = true;
            Find<Button>(f, "button_okay").PerformClick();
        });
        Find<Button>(panel, "button_browseParentVersion").PerformClick();
        // The picked version is shown qualified by its owner.
        Assert.Equal("sde.DEFAULT", Find<TextBox>(panel, "textBox_parentVersion").Text);

        // In the version dialog, Create opens a name prompt, and that prompt takes the second
        // answer.
        Answer(f => Find<Button>(f, "button_create").PerformClick());
        Answer(f => Accept(f, "ParcelSplit1"));
        Find<Button>(panel, "button_browseVersion").PerformClick();
        // The new version is owned by the account running the tests.
        string version = Environment.UserName + ".ParcelSplit1";
        Assert.Equal(version, Find<TextBox>(panel, "textBox_version").Text);
        View.Save();
        // The version is created when the job is saved.
        Assert.True(Job(1).VersionExists());
        var workspace = (ESRI.ArcGIS.Geodatabase.IVersionedWorkspace)((IJTXDatabase2)m_app.CurrentDatabase).GetDataWorkspace("data1", "");
        // The job's version name and the parent recorded in the data workspace are both checked.
        Assert.Equal(new[] { version, "sde.DEFAULT" }, new[] { Job(1).VersionName, workspace.FindVersion(version).VersionInfo.Parent.VersionName });
    }

    [Fact]
    public void AUserWhoMayNotUpdateTheJobCannotBrowseForItsVersions()
    {
        // This sample user has fewer rights than root in the sample database.
        Open("alice");
        SelectJob(1);
        var panel = ShowTab<subpanelProperties>();
        // Both Browse buttons must be disabled.
        Assert.False(Find<Button>(panel, "button_browseVersion").Enabled || Find<Button>(panel, "button_browseParentVersion").Enabled);
    }

    [Fact]
    public void SaveAllSavesEveryDirtyPanelAndAReassignmentIsLogged()
    {
        // Adds the review and owner tables, with their rows, to the database copy.
        Open(auxProps: ReviewProps, tables: ReviewTables);
        SelectJob(1);
        // The REVIEWER text editor in the extended properties panel. Editor picks it by the label
        // that ends with the field name.
        Find<TextBox>(Editor(ShowTab("subpanelExProperties"), "CtrlTextProperty", "REVIEWER"), "txtBoxValue").Text = "Bob Stone";
        var panel = ShowTab<subpanelProperties>();
        Find<TextBox>(panel, "textBox_jobName").Text = "Parcel split 2";
        // SaveAll writes both dirty panels, not only the active one.
        View.SaveAll();
        Assert.Equal(new[] { "Parcel split 2", "Bob Stone" }, new[] { Job(1).Name, (string)AuxRecord("PARCEL_REVIEW").get_Data(0) });

        var assignment = Find<ESRI.ArcGIS.JTXUI.Forms.JobAssignmentTreeDropDown>(panel, "assignmentTree");
        // Reassigns job 1 to another user, while the name is edited in the same save.
        assignment.SetAssignment(jtxAssignmentType.jtxAssignmentTypeUser, "bob");
        Find<TextBox>(panel, "textBox_jobName").Text = "Parcel split 3";
        View.Save();
        Assert.Equal(new[] { "bob", "Parcel split 3" }, new[] { Job(1).AssignedTo, Job(1).Name });
        // The reassignment leaves a history row with activity type 13.
        Assert.Contains("13", History("ACTIVITY_TYPE_ID"));
        // After Save, nothing remains unsaved.
        Assert.False(View.IsDirty);
    }

    [Fact]
    public void TheAreaOfInterestIsDrawnAndStoredAndTheResultsMapShowsTheJobsAreas()
    {
        // Job 2 has an area already (the stand-in's feature classes take their fields from their rows).
        Open(aois: "<Row OBJECTID='1' JOB_ID='2' SHAPE='POLYGON ((0 0, 0 5, 5 5, 5 0))'/>");
        // Job 1 has no area yet. The existing area of job 2 is a 5 by 5 square.
        SelectJob(1);
        var panel = (IJTXAOIPanel)ShowTab("subpanelAOI");
        var area = new ESRI.ArcGIS.Geometry.PolygonClass();
        ((ESRI.ArcGIS.Geometry.ISegmentCollection)area).SetRectangle(new ESRI.ArcGIS.Geometry.EnvelopeClass { XMin = 10, YMin = 10, XMax = 20, YMax = 30 });
        // Setting the area marks the view dirty, and Save stores it.
        panel.CurrentAOI = area;
        Assert.True(View.IsDirty);
        View.Save();
        // The stored extent's top edge is the rectangle's YMax, 30.
        Assert.Equal(30, ((IJTXJob7)Job(1)).LOIExtent.Envelope.YMax);

        // The results map holds the areas of the listed jobs, and the selected job's area is selected on it.
        Click(Node("All jobs"));
        // Row 0 of All jobs is job 1.
        SelectRow(Grid, 0);
        // The map panel keeps its area layers in a private list. The layer of the JTX_JOBS_AOI
        // table is taken.
        var areas = ((List<ESRI.ArcGIS.Carto.IFeatureLayer>)Get(View.JobResultsPanels.OfType<subpanelResultsMap>().Single(), "m_ipLOILayers"))
            .Single(l => ((ESRI.ArcGIS.Geodatabase.IDataset)l.FeatureClass).Name == "JTX_JOBS_AOI");
        // The layer is limited to the IDs of the listed jobs.
        Assert.EndsWith("JOB_ID in (1,2,3)", ((ESRI.ArcGIS.Carto.IFeatureLayerDefinition)areas).DefinitionExpression);
        // Only the selected job's area is selected on the map.
        Assert.Equal(1, ((ESRI.ArcGIS.Carto.IFeatureSelection)areas).SelectionSet.Count);
        // Every entry is at least ": " long, so this asserts that no dialog with a title or
        // message appeared.
        Assert.Empty(m_dialogs.Where(d => d.Length > 2));
    }

    [Fact]
    public void ThePanelsOfTheConfigurationAreDockedAndTheUsersLayoutIsKeptAtShutdownAndReadBack()
    {
        Open();
        // The results panels, in the order the configuration docks them.
        Assert.Equal(new[] { "subpanelResultsList", "subpanelResultsMap" }, View.JobResultsPanels.Select(p => p.GetType().Name));
        // All nine job panels of the configuration.
        Assert.Equal(new[] { "subpanelProperties", "subpanelExProperties", "subpanelLinkedProperties", "subpanelAOI", "subpanelAttachments",
            "subpanelDependencies", "subpanelHolds", "subpanelStepDescription", "subpanelWorkflow" }, View.JobPanels.Select(p => p.GetType().Name));
        // Shutdown writes the user's layout to the user copy under application data.
        m_app.Shutdown();
        string copy = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER, "jtxuiconfig.xml");
        var layout = System.Xml.Linq.XDocument.Load(copy);
        // One JOB_PANEL element for each of the nine job panels.
        Assert.Equal(9, layout.Descendants("JOB_PANEL").Count());
        // The workflow pane, docked right, is shown beside the job panels.
        Assert.NotEqual(0, ((Control)View.JobPanels.Last()).Height);
        // The holds panel is dropped from the user copy, which the next Open reads instead of the
        // program's file.
        layout.Descendants("JOB_PANEL").Single(e => (string)e.Attribute("view_class_name") == "ESRI.ArcGIS.JTXUI.subpanelHolds").Remove();
        layout.Save(copy);

        // ToList takes a snapshot first, because disposing a control removes it from
        // m_form.Controls during the loop.
        foreach (Control c in m_form.Controls.Cast<Control>().ToList()) c.Dispose();
        Open();
        // The layout read back leaves out the holds panel: 9 - 1 = 8.
        Assert.Equal(8, View.JobPanels.Count);
        Assert.DoesNotContain(View.JobPanels, p => p is subpanelHolds);
    }

    /// <summary>
    /// A review record of each job, one field of each kind: a required text, a date, a coded value domain, a value of a
    /// table list and a file; and the owners of the job's parcel, many to a job.
    /// </summary>
    const string ReviewProps =
        "<AuxProps TABLE_NAME='PARCEL_REVIEW' CARDINALITY='0' FOREIGN_KEY='JOB_ID' FIELDS='REVIEWER,REVIEW_DATE,ZONING,DISTRICT,PLAN'" +
        " REQUIRED_0='true' TYPE_1='4' DOMAIN_2='ZONING' DISPLAY_TYPE_3='7' LIST_TABLE_3='DISTRICTS' LIST_DISPLAY_3='NAME' LIST_STORE_3='CODE' DISPLAY_TYPE_4='4'/>" +
        "<AuxProps TABLE_NAME='PARCEL_OWNERS' CARDINALITY='1' FOREIGN_KEY='JOB_ID' FIELDS='OWNER_NAME,SHARE' REQUIRED_0='true' DISPLAY_TYPE_0='1' DISPLAY_TYPE_1='1'/>";
    /// <summary>
    /// The domain attribute lists code=label pairs, separated by |. Job 1's review row has no
    /// values, and job 1 has two owner rows.
    /// </summary>
    const string ReviewTables =
        "<PARCEL_REVIEW domains='ZONING:R=Residential|C=Commercial'><Row OBJECTID='1' JOB_ID='1'/></PARCEL_REVIEW>" +
        "<PARCEL_OWNERS><Row OBJECTID='1' JOB_ID='1' OWNER_NAME='M. Garcia' SHARE='60'/><Row OBJECTID='2' JOB_ID='1' OWNER_NAME='J. Garcia' SHARE='40'/></PARCEL_OWNERS>";

    /// <summary>
    /// Every descendant of the control, in pre-order, without the control itself.
    /// </summary>
    static IEnumerable<Control> All(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x)));
    /// <summary>The editor of that type in the panel; among several, the one of the field named.</summary>
    static Control Editor(Control panel, string type, string field = "") =>
        All(panel).Single(c => c.GetType().Name == type && (field == "" || All(c).OfType<Label>().Any(l => l.Text.EndsWith(field))));
    /// <summary>
    /// The first record of the table for job 1. The job is fetched afresh, so the record reflects
    /// what was stored.
    /// </summary>
    IJTXAuxRecord AuxRecord(string table) => ((IJTXAuxProperties)Job(1)).GetRecordContainer(table).GetRecords()[0];

    [Fact]
    public void ExtendedPropertiesOfEachKindAreEditedAndAnEmptyRequiredFieldIsRefused()
    {
        Open(auxProps: ReviewProps, tables: ReviewTables);
        SelectJob(1);
        var panel = ShowTab("subpanelExProperties");
        var date = Editor(panel, "CtrlDateProperty", "REVIEW_DATE");
        // The date is only taken once its check box is on.
        Find<CheckBox>(date, "chkDateOn").Checked = true;
        Find<DateTimePicker>(date, "dateTimePicker1").Value = new DateTime(2026, 2, 3);
        // Index 1 of the ZONING domain list is the second pair, code C.
        Editor(panel, "CtrlDomainProperty", "ZONING").Controls[0].Controls.OfType<ComboBox>().Single().SelectedIndex = 1;
        All(Editor(panel, "CtrlTableListProperty", "DISTRICT")).OfType<ComboBox>().Single().SelectedIndex = 0;
        Find<TextBox>(Editor(panel, "CtrlFileProperty", "PLAN"), "txtBoxValue").Text = "/plans/12-044.pdf";
        Answer(f => f.DialogResult = DialogResult.OK);
        // Save is refused because REVIEWER, which is required, is still empty. The error dialog
        // takes the queued OK.
        View.Save();
        Assert.Equal(UIText("ExtPropFieldsRequiredError"), m_dialogs.Single().Split(new[] { ": " }, 2, StringSplitOptions.None)[1]);
        Assert.True(View.IsDirty);
        // Nothing of the record is stored: PLAN, field 4, is still DBNull.
        Assert.Equal(DBNull.Value, AuxRecord("PARCEL_REVIEW").get_Data(4));

        Find<TextBox>(Editor(panel, "CtrlTextProperty", "REVIEWER"), "txtBoxValue").Text = "Bob Stone";
        View.Save();
        // Dates are compared by day only. The table list stores its CODE column, not the displayed
        // name.
        Assert.Equal(new object[] { "Bob Stone", new DateTime(2026, 2, 3), "C", "4", "/plans/12-044.pdf" },
            Enumerable.Range(0, 5).Select(i => AuxRecord("PARCEL_REVIEW").get_Data(i)).Select(v => v is DateTime d ? d.Date : v));
        Assert.False(View.IsDirty);
        // The latest history message reports the update.
        Assert.Equal("Extended properties updated", History("MESSAGE").Last());
    }

    /// <summary>A number field refuses "12x" as not valid, and nothing of its record is stored.</summary>
    [Fact]
    public void AnEntryThatDoesNotFitItsFieldIsRefused()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab("subpanelExProperties");
        // PARCEL_INFO and its OWNER and AREA fields come from the sample database itself.
        Find<TextBox>(Editor(panel, "CtrlTextProperty", "OWNER"), "txtBoxValue").Text = "J. Garcia";
        Find<TextBox>(Editor(panel, "CtrlTextProperty", "AREA"), "txtBoxValue").Text = "12x";
        Answer(f => f.DialogResult = DialogResult.OK);
        View.Save();
        Assert.Equal(UIText("InvalidEntry"), m_dialogs.Single().Split(new[] { ": " }, 2, StringSplitOptions.None)[1]);
        // Fields 1 and 2 keep their stored values, so the valid owner entry is not stored either.
        Assert.Equal(new object[] { "M. Garcia", "1250" }, new[] { AuxRecord("PARCEL_INFO").get_Data(1), AuxRecord("PARCEL_INFO").get_Data(2) });
        Assert.True(View.IsDirty);
    }

    [Fact]
    public void AMultiLevelTableListListsEachDistrictOnceAndItsZonesAndStoresTheChosenZone()
    {
        // Two LIST_DISPLAY columns give two linked combo boxes: districts, then the zones of the
        // chosen district.
        Open(auxProps: "<AuxProps TABLE_NAME='PARCEL_ZONE' CARDINALITY='0' FOREIGN_KEY='JOB_ID' FIELDS='ZONE' DISPLAY_TYPE_0='8'" +
            " LIST_TABLE_0='ZONES' LIST_DISPLAY_0='DISTRICT,NAME' LIST_STORE_0='CODE'/>",
            tables: "<PARCEL_ZONE><Row OBJECTID='1' JOB_ID='1' ZONE='R2'/></PARCEL_ZONE><ZONES><Row DISTRICT='North' NAME='Residential 1' CODE='R1'/>" +
            "<Row DISTRICT='North' NAME='Residential 2' CODE='R2'/><Row DISTRICT='South' NAME='Commercial' CODE='C1'/></ZONES>");
        SelectJob(1);
        var levels = All(Editor(ShowTab("subpanelExProperties"), "CtrlMultiLevelTableList")).OfType<ComboBox>().ToList();
        string[] Items(int level) => levels[level].Items.Cast<object>().Select(i => i.ToString()).ToArray();
        // North appears in two ZONES rows but is listed once.
        Assert.Equal(new[] { "North", "South" }, Items(0));
        Assert.Equal(new[] { "Residential 1", "Residential 2" }, Items(1));
        // The stored code R2 selects its district and its zone.
        Assert.Equal("Residential 2", levels[1].SelectedItem.ToString());
        levels[0].SelectedItem = "South";
        // Choosing a district lists only its zones.
        Assert.Equal(new[] { "Commercial" }, Items(1));
        // With no zone picked by hand, the only zone listed, C1, is stored.
        View.Save();
        Assert.Equal("C1", AuxRecord("PARCEL_ZONE").get_Data(0));
    }

    [Fact]
    public void ATableListOfOneLevelShowsTheStoredZoneAndStoresTheChosenOne()
    {
        // A single LIST_DISPLAY column gives a single combo box.
        Open(auxProps: "<AuxProps TABLE_NAME='PARCEL_ZONE' CARDINALITY='0' FOREIGN_KEY='JOB_ID' FIELDS='ZONE' DISPLAY_TYPE_0='8'" +
            " LIST_TABLE_0='ZONES' LIST_DISPLAY_0='NAME' LIST_STORE_0='CODE'/>",
            tables: "<PARCEL_ZONE><Row OBJECTID='1' JOB_ID='1' ZONE='R2'/></PARCEL_ZONE><ZONES><Row NAME='Residential 2' CODE='R2'/><Row NAME='Commercial' CODE='C1'/></ZONES>");
        SelectJob(1);
        var level = All(Editor(ShowTab("subpanelExProperties"), "CtrlMultiLevelTableList")).OfType<ComboBox>().Single();
        // The stored code R2 is shown by its name.
        Assert.Equal("Residential 2", level.SelectedItem.ToString());
        // Index 1 is Commercial, code C1.
        level.SelectedIndex = 1;
        View.Save();
        Assert.Equal("C1", AuxRecord("PARCEL_ZONE").get_Data(0));
    }

    [Fact]
    public void ATechnicianMayEditTheExtendedPropertiesOfTheirGroupsJob()
    {
        // Job 2 belongs to a group of this user, which is enough for an update.
        Open("alice");
        SelectJob(2);
        Assert.True(((ESRI.ArcGIS.JTXUI.Controls.CtrlExtendedPropertyPanel)Get(ShowTab("subpanelExProperties"), "exPropertyPanel")).CanUpdate);
    }

    [Fact]
    public void LinkedPropertyRowsAreAddedAndDeleted()
    {
        Open(auxProps: ReviewProps, tables: ReviewTables);
        SelectJob(1);
        var panel = ShowTab<subpanelLinkedProperties>();
        var grid = All(panel).OfType<UltraGrid>().Single();
        // The key of a required field's column ends in an asterisk.
        Assert.Equal(new[] { "M. Garcia", "J. Garcia" }, Rows(grid, "OWNER_NAME*"));
        var linked = Editor(panel, "CtrlLinkedPropertyPanel");
        var menu = (ContextMenuStrip)Get(linked, "rowContextMenu");
        // The second owner row is selected, and the row menu is opened so that its items are set
        // up, then closed.
        SelectRow(grid, 1);
        Raise(grid, "OnMouseUp", new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
        menu.Close();
        ((ToolStripMenuItem)Get(linked, "menuItemDelete")).PerformClick();
        Raise(grid, "OnMouseUp", new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
        menu.Close();
        ((ToolStripMenuItem)Get(linked, "menuItemAdd")).PerformClick();
        grid.Rows[1].Cells["OWNER_NAME*"].Value = "A. Lopez";
        grid.Rows[1].Cells["SHARE"].Value = "40";
        View.Save();
        IJTXAuxRecordSet owners = ((IJTXAuxProperties)Job(1)).GetRecordContainer("PARCEL_OWNERS").GetRecords();
        // The first owner is kept, the deleted one is gone and the added one is stored.
        Assert.Equal(new[] { "M. Garcia", "A. Lopez" }, Enumerable.Range(0, owners.Count).Select(i => owners[i].get_Data(0)));
    }

    /// <summary>A whole number field that names a domain is edited as text, as one without.</summary>
    [Fact]
    public void ALinkedNumberFieldThatNamesADomainIsEditedAndStored()
    {
        // SHARE names a domain that no table defines, and is still edited as plain text.
        Open(auxProps: "<AuxProps TABLE_NAME='PARCEL_OWNERS' CARDINALITY='1' FOREIGN_KEY='JOB_ID' FIELDS='OWNER_NAME,SHARE' DISPLAY_TYPE_0='1' DISPLAY_TYPE_1='9' DOMAIN_1='SHARES'/>",
            tables: ReviewTables);
        SelectJob(1);
        All(ShowTab<subpanelLinkedProperties>()).OfType<UltraGrid>().Single().Rows[0].Cells["SHARE"].Value = "50";
        View.Save();
        Assert.Equal("50", AuxRecord("PARCEL_OWNERS").get_Data(1));
    }

    [Fact]
    public void TheFirstRowOfAnEmptyLinkedTableIsShownAndCheckedBeforeItIsSaved()
    {
        // Only the PARCEL_OWNERS props remain, and no rows are added, so the linked table is
        // empty.
        Open(auxProps: ReviewProps.Substring(ReviewProps.IndexOf("<AuxProps TABLE_NAME='PARCEL_OWNERS'")));
        SelectJob(1);
        var panel = ShowTab<subpanelLinkedProperties>();
        var linked = Editor(panel, "CtrlLinkedPropertyPanel");
        Raise(All(panel).OfType<UltraGrid>().Single(), "OnMouseUp", new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
        ((ContextMenuStrip)Get(linked, "rowContextMenu")).Close();
        // Runs the view's timer tick once, as it would between the clicks.
        RefreshCaption();
        ((ToolStripMenuItem)Get(linked, "menuItemAdd")).PerformClick();
        Answer(f => f.DialogResult = DialogResult.OK);
        // The new row's required owner name is empty, so Save is refused with one error dialog.
        View.Save();
        Assert.Equal(UIText("ExtPropFieldsRequiredError"), m_dialogs.Single().Split(new[] { ": " }, 2, StringSplitOptions.None)[1]);
        All(panel).OfType<UltraGrid>().Single().Rows[0].Cells["OWNER_NAME*"].Value = "A. Lopez";
        // Once the name is filled in, the row is stored as the job's first owner record.
        View.Save();
        Assert.Equal("A. Lopez", AuxRecord("PARCEL_OWNERS").get_Data(0));
    }

    /// <summary>
    /// Reads history rows straight from the database store. A missing attribute casts to null.
    /// </summary>
    IEnumerable<string> History(string column) => ((JTXDatabase)m_app.CurrentDatabase).Store.Rows("JTX_HISTORY").Select(r => (string)r.Attribute(column));

    /// <summary>
    /// Looks the field up on T, which reaches private fields declared in a base class that Get
    /// would miss.
    /// </summary>
    static object GetBase<T>(object o, string field) => typeof(T).GetField(field, F).GetValue(o);
    /// <summary>Clicks the grid's row (the grid may show it selected already, as the current row).</summary>
    static void SelectRow(UltraGrid grid, int row)
    {
        // Clearing first makes setting Selected change the selection even when the row is already
        // the current one.
        grid.Selected.Rows.Clear();
        grid.Rows[row].Selected = true;
    }

    /// <summary>What the view does every few hundred milliseconds: the active pane's caption shows whether it has changes.</summary>
    void RefreshCaption()
    {
        // Calls the private timer handler with a null sender, then processes the messages it
        // posted.
        View.GetType().GetMethod("timerRefresh_Tick", F).Invoke(View, new object[] { null, EventArgs.Empty });
        Application.DoEvents();
    }

    /// <summary>
    /// Same as Column, for any grid.
    /// </summary>
    string[] Rows(UltraGrid grid, string column) => grid.Rows.Select(r => r.Cells[column].Value?.ToString()).ToArray();

    [Fact]
    public void HoldsAreCreatedListedByTheirFilterViewedAndReleased()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab<subpanelHolds>();
        var grid = Find<UltraGrid>(panel, "m_holdGrid");
        // The create-hold dialog: first hold type, then the comment typed into its text box.
        Answer(f => { f.Controls.OfType<ComboBox>().Single().SelectedIndex = 0; Accept(f, "No parcel data yet"); });
        // The hold is stored, listed and logged.
        Find<Button>(panel, "button_addHold").PerformClick();
        Assert.Equal("No parcel data yet", ((IJTXJobHolds)Job(1)).Holds[0].HoldComments);
        // The new hold is active, and the default filter lists it.
        Assert.Equal(new[] { "No parcel data yet" }, Rows(grid, "Comment"));

        Find<RadioButton>(panel, "radioButton_filterInactive").Checked = true;
        // The inactive filter hides the new hold, and the active filter lists it again.
        Assert.Equal(0, grid.Rows.Count);
        Find<RadioButton>(panel, "radioButton_filterActive").Checked = true;
        Assert.Equal(1, grid.Rows.Count);

        SelectRow(grid, 0);
        RefreshCaption();
        // The view dialog shows a text box holding this text, and is closed with OK.
        Answer(f => { Assert.Contains(f.Controls.OfType<TextBox>(), t => t.Text == "Waiting for data"); f.DialogResult = DialogResult.OK; });
        Find<Button>(panel, "button_viewHold").PerformClick();
        // The release dialog takes a comment and is confirmed.
        Answer(f => { Find<TextBox>(f, "textBox_releaseComment").Text = "Data arrived"; Find<Button>(f, "button_okay").PerformClick(); });
        // Released holds leave the list of active ones; the release is logged.
        Find<Button>(panel, "button_releaseHold").PerformClick();
        Assert.Equal("Data arrived", ((IJTXJobHolds)Job(1)).InactiveHolds[0].ReleaseComments);
        // The released hold leaves the active list at once.
        Assert.Equal(0, grid.Rows.Count);
        Find<RadioButton>(panel, "radioButton_filterInactive").Checked = true;
        Assert.Equal(new[] { "No parcel data yet" }, Rows(grid, "Comment"));
        Find<RadioButton>(panel, "radioButton_filterAll").Checked = true;
        Assert.Equal(1, grid.Rows.Count);
        // Dialog titles in the order they appeared: create, view, release.
        Assert.Equal(new[] { "Create hold", "View hold", "Release Hold" }, m_dialogs.Select(d => d.Split(':')[0]));
        int hold = ((IJTXJobHolds)Job(1)).InactiveHolds[0].ID;
        // The last two history messages name the hold by its ID.
        Assert.Equal(new[] { "Hold " + hold + " added", "Hold " + hold + " released" }, History("MESSAGE").Reverse().Take(2).Reverse());
    }

    /// <summary>Under the All filter the hold just added can be released, once.</summary>
    [Fact]
    public void AHoldAddedUnderTheAllFilterIsReleasedOnce()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab<subpanelHolds>();
        // The All filter lists the new hold, so it is row 0.
        Find<RadioButton>(panel, "radioButton_filterAll").Checked = true;
        Answer(f => { f.Controls.OfType<ComboBox>().Single().SelectedIndex = 0; Accept(f, "No parcel data yet"); });
        Find<Button>(panel, "button_addHold").PerformClick();
        SelectRow(Find<UltraGrid>(panel, "m_holdGrid"), 0);
        Answer(f => { Find<TextBox>(f, "textBox_releaseComment").Text = "Data arrived"; Find<Button>(f, "button_okay").PerformClick(); });
        Find<Button>(panel, "button_releaseHold").PerformClick();
        Assert.Equal("Data arrived", ((IJTXJobHolds)Job(1)).InactiveHolds[0].ReleaseComments);
        // The hold is inactive after the release, so Release is disabled.
        Assert.False(Find<Button>(panel, "button_releaseHold").Enabled);
    }

    [Fact]
    public void DependenciesAreCreatedListedAndDeleted()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab<subpanelDependencies>();
        var grid = Find<UltraGrid>(panel, "m_dataGrid");
        Assert.Equal(0, grid.Rows.Count);
        // Job 1 waits at status Working (3) until job 3 reaches status Done Working (4).
        Answer(f => Accept(f, "3", "3", "4"));
        // The text boxes are filled top down: job, held-on status, depends-on status.
        Find<Button>(panel, "button_createDep").PerformClick();
        IJTXJobDependency dependency = ((IJTXJobDependencies)m_app.CurrentDatabase.JobManager).GetJobDependencies(1)[0];
        Assert.Equal(new object[] { 3, 3, 4 }, new object[] { dependency.DepJobID, dependency.HeldOnValue, dependency.DepOnValue });
        Assert.Equal(1, grid.Rows.Count);

        SelectRow(grid, 0);
        Find<Button>(panel, "button_deleteDep").PerformClick();
        // No dependency of any kind is left for job 1.
        Assert.Equal(0, ((IJTXJobDependencies)m_app.CurrentDatabase.JobManager).GetAllDependencies(1).Count);
        // The last two history messages name the dependency by its ID.
        Assert.Equal(new[] { "Dependency " + dependency.ID + " added", "Dependency " + dependency.ID + " deleted" }, History("MESSAGE").Reverse().Take(2).Reverse());
        Assert.Equal(0, grid.Rows.Count);
    }

    [Fact]
    public void AttachmentsAreAddedSavedAsAndDeleted()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab<subpanelAttachments>();
        string file = Path.Combine(m_dir, "parcel.txt");
        File.WriteAllText(file, "Parcel 12-044");
        // The add menu is a private field of the base attachments control, so GetBase is needed.
        // Items 0, 1 and 2 add a file in the database, a file link and a URL.
        var menu = (ContextMenuStrip)GetBase<JobAttachmentsControl>(panel, "m_addMenu");
        foreach (int item in new[] { 0, 1 })
        {
            // Each file item opens a file dialog that takes the path.
            Answer(f => ChooseFile(f, file));
            menu.Items[item].PerformClick();
        }
        Answer(f => Accept(f, "http://example.com/parcels"));
        // The URL item opens a text prompt instead of a file dialog.
        menu.Items[2].PerformClick();
        // Each attachment is stored and logged with the way it is kept.
        Assert.Equal(new[] { UIText("InDB"), UIText("AsLink"), UIText("AsURL") }.Select(how => "Attachment added " + how), History("MESSAGE").Reverse().Take(3).Reverse());
        IJTXAttachmentSet attachments = Job(1).Attachments;
        // Storage types in the order the attachments were added.
        Assert.Equal(new[] { jtxFileStorageType.jtxFileStorageTypeBlob, jtxFileStorageType.jtxFileStorageTypeLink, jtxFileStorageType.jtxFileStorageTypeURL },
            Enumerable.Range(0, attachments.Count).Select(i => attachments[i].StoreType).ToArray());

        var list = (Infragistics.Win.UltraWinListView.UltraListView)GetBase<JobAttachmentsControl>(panel, "listView_attachments");
        // Reloads the list so that all three attachments are shown.
        panel.RefreshJob();
        Assert.Equal(3, list.Items.Count);
        // The first item is the file stored in the database. Save As writes its bytes to the
        // chosen path.
        list.Items.First().Selected = true;
        string copy = Path.Combine(m_dir, "copy.txt");
        Answer(f => ChooseFile(f, copy));
        ((Button)GetBase<JobAttachmentsControl>(panel, "button_saveAs")).PerformClick();
        Assert.Equal("Parcel 12-044", File.ReadAllText(copy));

        list.Items.First().Selected = true;
        // The deletion prompt is confirmed. One of the three attachments is gone afterwards.
        Answer(f => f.DialogResult = DialogResult.Yes);
        ((Button)GetBase<JobAttachmentsControl>(panel, "button_deleteAttachment")).PerformClick();
        Assert.Equal(2, Job(1).Attachments.Count);
    }

    /// <summary>A linked file that has moved is linked anew on Save As (two links to it): the file chosen is copied, and its row then stands for the new link.</summary>
    [Fact]
    public void AMovedLinkedFileIsLinkedAnewOnSaveAsAndItsRowDeletesTheNewLink()
    {
        Open();
        SelectJob(1);
        var panel = ShowTab<subpanelAttachments>();
        string file = Path.Combine(m_dir, "parcel.txt"), moved = Path.Combine(m_dir, "moved.txt"), copy = Path.Combine(m_dir, "copy.txt");
        File.WriteAllText(file, "Parcel 12-044");
        // The same file is linked twice.
        for (int i = 0; i < 2; i++)
        {
            Answer(f => ChooseFile(f, file));
            ((ContextMenuStrip)GetBase<JobAttachmentsControl>(panel, "m_addMenu")).Items[1].PerformClick();
        }
        // After the move, the first link points at a file that no longer exists.
        File.Move(file, moved);
        ((Infragistics.Win.UltraWinListView.UltraListView)GetBase<JobAttachmentsControl>(panel, "listView_attachments")).Items.First().Selected = true;
        // Save As asks about the missing file (Yes), then for its new place, then where to save
        // the copy.
        Answer(f => f.DialogResult = DialogResult.Yes);
        Answer(f => ChooseFile(f, moved));
        Answer(f => ChooseFile(f, copy));
        ((Button)GetBase<JobAttachmentsControl>(panel, "button_saveAs")).PerformClick();
        Assert.Equal("Parcel 12-044", File.ReadAllText(copy));

        // The first row now stands for the new link, so deleting it leaves only the second, older
        // link.
        Answer(f => f.DialogResult = DialogResult.Yes);
        ((Button)GetBase<JobAttachmentsControl>(panel, "button_deleteAttachment")).PerformClick();
        Assert.Equal(1, Job(1).Attachments.Count);
    }

    [Fact]
    public void JobsAndAJobsVersionAreDeletedFromTheResultsByAUserWhoMay()
    {
        Open();
        SelectJob(2);
        // The delete prompt is confirmed with its accept button.
        Answer(f => ((Button)f.AcceptButton).PerformClick());
        ResultsMenu("menuItem_deleteJobVersion");
        // Once the version is deleted, the job's version name is empty.
        Assert.Equal("", Job(2).VersionName);
        SelectJob(3);
        Answer(f => ((Button)f.AcceptButton).PerformClick());
        ResultsMenu("menuItem_deleteJob");
        // GetJob throws ArgumentException for an ID that no longer exists.
        Assert.Throws<ArgumentException>(() => Job(3));
        // The deleted job is also removed from the results.
        Assert.Equal(new[] { "Parcel split", "Hydrant survey" }, Column("Job Name"));
    }

    [Fact]
    public void AUserWithoutTheDeletePrivilegeIsNotOfferedToDeleteJobs()
    {
        // This sample user lacks the delete privilege.
        Open("alice");
        SelectJob(3);
        var list = View.JobResultsPanels.OfType<subpanelResultsList>().Single();
        Raise(Grid, "OnMouseUp", new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
        var menu = (ContextMenuStrip)Get(list, "contextMenuStrip");
        menu.Close();
        // The item is listed but disabled.
        Assert.False(menu.Items["menuItem_deleteJob"].Enabled);
    }

    [Fact]
    public void TheStepDescriptionSelectsTheCurrentStepAndHandsItsPageToTheBrowser()
    {
        Open();
        // Step type 2 is given a URL description that contains a job token.
        var stepType = (IJTXStepTypeEdit2)m_app.CurrentDatabase.ConfigurationManager.GetStepTypeByID(2);
        stepType.StepDescriptionType = jtxStepDescriptionType.jtxStepDescriptionURL;
        stepType.StepDescriptionLink = "file:///steps/[JOB:ID]/edit.html";
        SelectJob(1);
        var panel = ShowTab<subpanelStepDescription>();
        // Job 1's current step is selected in the list.
        Assert.Equal("Edit Parcels", Find<ComboBox>(panel, "comboBox_currentSteps").Text);
        // The page goes to the WinForms web browser, which has no browser engine under Mono and shows nothing.
        Assert.Null(Find<WebBrowser>(panel, "webBrowser").Url);
    }

    /// <summary>An edit of a job's workflow waits for the save; No to the prompt on switching jobs drops it.</summary>
    [Fact]
    public void NoToTheSavePromptOnSwitchingJobsDropsTheWorkflowEdit()
    {
        Open();
        // Job 3 is assigned to the account running the tests, in memory, before it is selected.
        Job(3).AssignedTo = Environment.UserName;
        SelectJob(3);
        var panel = ShowTab<subpanelWorkflow>();
        // Selects the workflow edge labelled Failed.
        panel.WorkflowControl.Edges.Single(e => e.Text == "Failed").Selected = true;
        // Yes confirms deleting the edge. The edit is held in the panel until the job is saved.
        Answer(f => f.DialogResult = DialogResult.Yes);
        Find<ToolStrip>(panel, "toolStrip").Items["ESRI.ArcGIS.JTXUI.WorkflowCommands.DeleteCommand"].PerformClick();
        // One of the four edges is gone.
        Assert.Equal(3, panel.WorkflowControl.Edges.Count);
        // No answers the save prompt that appears on switching to job 1, which drops the edit.
        Answer(f => f.DialogResult = DialogResult.No);
        SelectJob(1);
        SelectJob(3);
        // The last dialog was the save prompt.
        Assert.Equal(UIText("SaveJobCaption") + ": " + UIText("SaveJobPrompt"), m_dialogs.Last());
        // The edit is dropped, so the stored workflow's four edges are back.
        Assert.Equal(4, panel.WorkflowControl.Edges.Count);
    }

    [Fact]
    public void AStoredQueryListsTheJobsOfTheUserItsTokenNames()
    {
        Open();
        // Fills in the query builder: a name, two fields and a filter on the current-user token.
        Answer(f =>
        {
            Find<TextBox>(f, "textBox_queryName").Text = "My jobs";
            Find<ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFieldChooserControl>(f, "queryFieldChooserControl").LoadFieldsFromString("", "JTX_JOBS.JOB_ID,JTX_JOBS.JOB_NAME");
            Find<ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFilterControl>(f, "queryFilterControl").SQL = "JTX_JOBS.ASSIGNED_TO = '[SYS:CUR_USER]'";
            Find<Button>(f, "button_okay").PerformClick();
        });
        // The second root node of the query tree. New Query on it opens the query builder.
        Click(Tree.Nodes[1], "menuItem_newQuery");
        Click(Node("My jobs"));
        // The first column's key is taken from the grid, because it follows the chosen fields.
        // Only job 1 is assigned to the current user.
        Assert.Equal(new[] { "Parcel split" }, Column(Grid.DisplayLayout.Bands[0].Columns[0].Key));
    }

    [Fact]
    public void AQueryFolderAndAQueryAreCreatedEditedAndDeleted()
    {
        Open();
        // The second root node, kept as a variable so that later clicks reach it after the tree
        // changes.
        UltraTreeNode mine = Tree.Nodes[1];
        Answer(f => Accept(f, "Reviews"));
        // The folder name is typed into the prompt.
        Click(mine, "menuItem_newContainer");
        Answer(f =>
        {
            Find<TextBox>(f, "textBox_queryName").Text = "Bob's jobs";
            Find<ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFieldChooserControl>(f, "queryFieldChooserControl").LoadFieldsFromString("", "JTX_JOBS.JOB_ID,JTX_JOBS.JOB_NAME");
            Find<ESRI.ArcGIS.JTXUI.QueryBuilder.QueryFilterControl>(f, "queryFilterControl").SQL = "JTX_JOBS.ASSIGNED_TO = 'bob'";
            Find<Button>(f, "button_okay").PerformClick();
        });
        Click(Node("Reviews"), "menuItem_newQuery");
        // Saving the new query runs it. Only job 3 matches its filter.
        Assert.Equal(new[] { "Parcel split (review)" }, Column(Grid.DisplayLayout.Bands[0].Columns[0].Key));

        Answer(f => Accept(f, "Review jobs"));
        // Editing the folder opens a name prompt, which takes the new name.
        Click(Node("Reviews"), "menuItem_edit");
        Answer(f => { Find<TextBox>(f, "textBox_queryName").Text = "Jobs of bob"; Find<Button>(f, "button_okay").PerformClick(); });
        Click(Node("Bob's jobs"), "menuItem_edit");
        // The first sub-folder of the user's query container, now renamed.
        IJTXJobQueryContainer folder = m_app.CurrentDatabase.ConfigurationManager.GetUserQueryContainer(Environment.UserName).SubContainers[0];
        Assert.Equal(new[] { "Review jobs", "Jobs of bob" }, new[] { folder.Name, folder.Queries[0].Name });

        // Each deletion is confirmed with Yes. The query is deleted before its folder.
        Answer(f => f.DialogResult = DialogResult.Yes);
        Click(Node("Jobs of bob"), "menuItem_delete");
        Answer(f => f.DialogResult = DialogResult.Yes);
        Click(Node("Review jobs"), "menuItem_delete");
        Assert.Equal(0, m_app.CurrentDatabase.ConfigurationManager.GetUserQueryContainer(Environment.UserName).SubContainers.Count);
        // The folder node is gone from the tree, along with the stored folder.
        Assert.Empty(Tree.Nodes[1].Nodes);
    }
}
