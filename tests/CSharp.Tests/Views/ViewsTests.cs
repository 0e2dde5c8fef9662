/*
 * Opens the client's main control on temporary databases built from SampleDatabase.xml, then
 * checks the Reports, Scheduling and Jobs AOI views, mostly through their private fields. The
 * constructor writes three database copies with their connection files and points the machine's
 * JTX registry key at them. It also removes the user's jtxuiconfig.xml and clears the
 * configuration cache. Each registry value and the config file push an undo action into m_restore,
 * which Dispose runs. AnswerDialog handles modal dialogs on each Application.Idle: a test queues
 * answers in m_answers before the call that opens a dialog, then reads the titles back from
 * m_dialogs.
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
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.Controls;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geometry;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// The Reports view (009), the Scheduling view (010) and the AOI tool (012) as the client joins them: JTXApplication on
/// a copy of the stand-in's sample database whose administrator root is the user running the tests, JTXMainControl
/// loading the views from the program's jtxuiconfig.xml.
/// </summary>
[Collection("WinForms")]
public class ViewsTests : IDisposable
{
    /// <summary>
    /// These flags cover private and protected instance members; they are used for each reflective
    /// field read and to invoke the protected mouse handlers.
    /// </summary>
    const BindingFlags F = BindingFlags.NonPublic | BindingFlags.Instance;
    readonly string m_dir = Path.Combine(Path.GetTempPath(), "P009_" + Guid.NewGuid().ToString("N"));
    /// <summary>
    /// The undo actions run in the order they were added when the fixture is disposed.
    /// </summary>
    readonly List<Action> m_restore = new List<Action>();
    readonly Form m_form = new Form { ClientSize = new Size(1000, 700) };
    readonly Queue<Action<Form>> m_answers = new Queue<Action<Form>>();
    readonly List<string> m_dialogs = new List<string>();
    /// <summary>
    /// This holds the form already answered, so an Idle event raised before that form closes does
    /// not log it or answer it a second time.
    /// </summary>
    Form m_answered;
    JTXApplication m_app;

    public ViewsTests()
    {
        Directory.CreateDirectory(m_dir);
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")).Replace("\"root\"", "\"" + Environment.UserName + "\"");
        Write("P009", data);
        Write("Second", data.Replace("\"Jobs by status\"", "\"Jobs by priority\""));
        // Third adds two reports: report 3, whose folder path differs from the existing folders
        // only in case and uses a slash, and report 4, whose folder path is empty.
        Write("Third", data.Replace("</JTX_REPORTS>", "<Report REPORT_ID=\"3\" NAME=\"Late jobs\" HIERARCHY=\"jobs/USERS\"/><Report REPORT_ID=\"4\" NAME=\"No folder\" HIERARCHY=\"\"/></JTX_REPORTS>"));
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        // A null value deletes InstallDir, and Set still records the old value so it can be put
        // back.
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", null);
        string copy = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER, "jtxuiconfig.xml");
        byte[] kept = File.Exists(copy) ? File.ReadAllBytes(copy) : null;
        // Removing the user's copy makes the views load from the program's own configuration. On
        // dispose the kept bytes are written back, or the copy is deleted if there was none.
        File.Delete(copy);
        m_restore.Add(() => { if (kept != null) File.WriteAllBytes(copy, kept); else File.Delete(copy); });
        // The cache is cleared so that a configuration read by an earlier test is not reused.
        ConfigurationCache.InvalidateCache();
        Application.Idle += AnswerDialog;
    }

    public void Dispose()
    {
        // The handler is unhooked first so it cannot fire while the form is disposed.
        Application.Idle -= AnswerDialog;
        m_form.Dispose();
        m_restore.ForEach(a => a());
        ConfigurationCache.InvalidateCache();
        Directory.Delete(m_dir, true);
    }

    void Write(string alias, string data)
    {
        File.WriteAllText(Path.Combine(m_dir, alias + ".xml"), data);
        // The connection file names its data file by file name only, so each alias points to the
        // matching xml in the same folder.
        File.WriteAllText(Path.Combine(m_dir, alias + ".jtc"), "<JTXConnection dataFile=\"" + alias + ".xml\"/>");
    }

    void Set(RegistryKey root, string path, string name, object value)
    {
        using (RegistryKey key = root.CreateSubKey(path))
        {
            object old = key.GetValue(name);
            // The undo action reopens the key, because this one is closed when the using block
            // ends.
            m_restore.Add(() => { using (RegistryKey k = root.CreateSubKey(path)) if (old == null) k.DeleteValue(name, false); else k.SetValue(name, old); });
            if (value == null) key.DeleteValue(name, false); else key.SetValue(name, value);
        }
    }

    /// <summary>Each modal dialog is noted by its title and answered in turn; one not expected is cancelled.</summary>
    void AnswerDialog(object sender, EventArgs e)
    {
        // The last matching form is the one opened most recently, so a box shown over another
        // modal form is answered first.
        Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal && x != m_answered);
        if (f == null) return;
        m_answered = f;
        // Message boxes built by the client keep their text in msgbox_text. For other dialogs the
        // lookup yields null, and only the title is recorded.
        m_dialogs.Add(f.Text + f.GetType().GetField("msgbox_text", F)?.GetValue(f));
        // With no queued answer the dialog is cancelled, which lets a test count prompts it did
        // not plan to answer.
        if (m_answers.Count > 0) m_answers.Dequeue()(f);
        else f.DialogResult = DialogResult.Cancel;
    }

    /// <summary>
    /// GetField returns null for a missing field, so a wrong name fails with a
    /// NullReferenceException.
    /// </summary>
    static object Get(object o, string field) => o.GetType().GetField(field, F).GetValue(o);

    /// <summary>The client's main control on the database of the alias, showing the view of that name.</summary>
    IJTXView Open(string view)
    {
        m_app = new JTXApplication(m_form, "P009");
        var control = new JTXMainControl { Dock = DockStyle.Fill };
        m_form.Controls.Add(control);
        control.Attach(m_app);
        m_form.Show();
        var bar = (Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar)Get(control, "m_explorerBar");
        // Single fails the test unless exactly one item on the explorer bar's tool strip carries
        // the view's name. DoEvents then lets the view finish loading before CurrentView is read.
        bar.Controls.OfType<ToolStrip>().Single().Items.Cast<ToolStripItem>().Single(i => i.Text == view).PerformClick();
        Application.DoEvents();
        return m_app.CurrentView;
    }

    /// <summary>
    /// This is a pre-order walk: each node comes before its children, which gives the parent-first
    /// order that Tree asserts.
    /// </summary>
    static IEnumerable<TreeNode> All(TreeNodeCollection nodes) => nodes.Cast<TreeNode>().SelectMany(n => new[] { n }.Concat(All(n.Nodes)));
    /// <summary>
    /// FullPath joins the node texts with the tree's separator, so the report under Users reads
    /// Jobs\Users\Jobs of a user.
    /// </summary>
    static string Tree(TreeView tree) => string.Join(",", All(tree.Nodes).Select(n => n.FullPath));

    static void DoubleClick(TreeView tree, string path)
    {
        TreeNode node = All(tree.Nodes).Single(n => n.FullPath == path);
        // EnsureVisible expands the parents and scrolls, so Bounds gives the node's on-screen
        // place. The click lands two pixels in and halfway down, inside the node.
        node.EnsureVisible();
        Rectangle r = node.Bounds;
        typeof(Control).GetMethod("OnMouseDoubleClick", F).Invoke(tree, new object[] { new MouseEventArgs(MouseButtons.Left, 2, r.X + 2, r.Y + r.Height / 2, 0) });
        Application.DoEvents();
    }

    /// <summary>
    /// Searches depth-first and returns the control itself when it matches, or null when no
    /// descendant matches.
    /// </summary>
    static T Find<T>(Control c) where T : Control => c as T ?? c.Controls.Cast<Control>().Select(Find<T>).FirstOrDefault(x => x != null);

    [Fact]
    public void TheReportsViewListsTheReportsInFoldersOpensOneAfterAskingItsVariablesAndReloadsOnADatabaseChange()
    {
        IJTXView view = Open("Reports");
        var tree = (TreeView)view.ContentsPanel.Panel.Controls[0];
        Assert.Equal(@"Jobs,Jobs\Jobs by status,Jobs\Users,Jobs\Users\Jobs of a user", Tree(tree));
        // The keys that rotate the report tabs (F6, F7) do nothing while no report is open.
        m_form.Controls.OfType<JTXMainControl>().Single().ExecuteCommand(ESRI.ArcGIS.JTXUI.Shortcut.RotateTabRight);

        m_answers.Enqueue(f =>
        {
            ((DataGridView)Get(f, "grid_values")).Rows[0].Cells[1].Value = "alice";
            f.DialogResult = DialogResult.OK;
        });
        DoubleClick(tree, @"Jobs\Users\Jobs of a user");
        Assert.Equal("Report Variables", m_dialogs.Last());
        ReportViewerControl viewer = Find<ReportViewerControl>((Control)view.ViewPanel);
        Assert.Equal("Jobs of a user", viewer.Parent.Text);
        Assert.Equal("Jobs of a user" + Environment.NewLine + "Jobs assigned to alice", ((IJTXReport)Get(viewer, "m_ipCurrentReport")).GenerateFormattedReport());

        // Switching databases rebuilds the tree from the new reports but keeps the same open
        // viewer instance.
        m_app.SetCurrentDatabase(new JTXDatabaseManagerClass().GetDatabase("Second"));
        Assert.Equal(@"Jobs,Jobs\Jobs by priority,Jobs\Users,Jobs\Users\Jobs of a user", Tree(tree));
        Assert.Same(viewer, Find<ReportViewerControl>((Control)view.ViewPanel));
    }

    [Fact]
    public void TheSchedulingViewOpensInTheClientWithItsPanels()
    {
        IJTXView view = Open("Scheduling");
        JTXMainControl control = m_form.Controls.OfType<JTXMainControl>().Single();
        // The view's panel is hosted as the first child of the control's view area.
        Assert.Same(view.ViewPanel, ((Panel)Get(control, "m_viewPanel")).Controls[0]);
        Assert.True(view.ContentsPanel.Panel.Visible);
        Assert.Equal("ESRI.ArcGIS.JTXUI.Scheduling", view.GetType().Assembly.GetName().Name);
    }

    [Fact]
    public void TheAOIToolIsCreatedFromTheAOIPanelsToolListAndWhatItDrawsOnTheMapIsStoredAsTheJobsAOI()
    {
        var panel = ((panelView)Open("Jobs").ViewPanel).JobPanels.OfType<subpanelAOI>().Single();
        var map = (AxMapControl)Get(panel, "m_mapControl");
        var toolbar = (AxToolbarControl)Get(panel, "m_toolbarControl");
        var tool = (ITool)((List<object>)Get(toolbar, "m_items")).Single();
        Assert.Equal("ESRI.ArcGIS.JTXUI.DefineAOITool", ((ICommand)tool).Name);
        panel.SetJob(m_app.CurrentDatabase.JobManager.GetJob(1));
        // The AOI panel sits on a tab page; selecting that tab shows the map before the tool is
        // used.
        Control page = panel;
        while (!(page is TabPage)) page = page.Parent;
        ((TabControl)page.Parent).SelectedTab = (TabPage)page;
        Application.DoEvents();

        // Clicking the toolbar's only button makes its tool the map's current tool.
        toolbar.Controls.OfType<ToolStrip>().Single().Items[0].PerformClick();
        Assert.Same(tool, map.CurrentTool);
        // The button goes down where the pointer is; the drag and the release come while the rubber band follows it.
        Cursor.Position = map.PointToScreen(new Point(20, 10));
        var drag = new Timer { Interval = 50 };
        drag.Tick += (s, e) =>
        {
            drag.Dispose();
            typeof(Control).GetMethod("OnMouseMove", F).Invoke(map, new object[] { new MouseEventArgs(MouseButtons.Left, 0, 60, 40, 0) });
            typeof(Control).GetMethod("OnMouseUp", F).Invoke(map, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 60, 40, 0) });
        };
        drag.Start();
        // OnMouseDown does not return until the drag finishes, so the timer's move and release are
        // armed before it.
        typeof(Control).GetMethod("OnMouseDown", F).Invoke(map, new object[] { new MouseEventArgs(MouseButtons.Left, 1, 20, 10, 0) });
        var view = map.ActiveView.ScreenDisplay.DisplayTransformation;
        IEnvelope drawn = panel.CurrentAOI.Envelope;
        Assert.True(drawn.XMin < drawn.XMax && drawn.YMin < drawn.YMax);
        // Screen y grows downwards, so a drag from (20,10) to (60,40) has its lower-left corner at
        // screen (20,40) and its upper-right corner at (60,10). Those two points give XMin,YMin
        // and XMax,YMax.
        Assert.Equal(new[] { view.ToMapPoint(20, 40).X, view.ToMapPoint(20, 40).Y, view.ToMapPoint(60, 10).X, view.ToMapPoint(60, 10).Y }, new[] { drawn.XMin, drawn.YMin, drawn.XMax, drawn.YMax });
        // The map's custom property holds the same geometry object as the panel's AOI.
        Assert.Same(panel.CurrentAOI, map.CustomProperty);

        panel.Save();
        // After Save, the stored job extent matches the drawn one to nine decimal places.
        Assert.Equal(drawn.YMax, ((IJTXJob7)m_app.CurrentDatabase.JobManager.GetJob(1)).LOIExtent.Envelope.YMax, 9);
    }

    [Fact]
    public void ReportFoldersMatchWhateverTheCaseAReportWithoutFolderIsLeftOutAndOnlyAReportWithVariablesAsksForThem()
    {
        IJTXView view = Open("Reports");
        m_app.SetCurrentDatabase(new JTXDatabaseManagerClass().GetDatabase("Third"));
        var tree = (TreeView)view.ContentsPanel.Panel.Controls[0];
        // Late jobs is filed under Users even though its path reads jobs/USERS, while No folder,
        // with its empty path, is missing from the tree.
        Assert.Equal(@"Jobs,Jobs\Jobs by status,Jobs\Users,Jobs\Users\Jobs of a user,Jobs\Users\Late jobs", Tree(tree));

        int asked = m_dialogs.Count;
        DoubleClick(tree, @"Jobs\Users\Jobs of a user");
        // The variables dialog appears once and, with no queued answer, is cancelled. So no viewer
        // opens and USER keeps its empty value.
        Assert.Equal(asked + 1, m_dialogs.Count);
        Assert.Null(Find<ReportViewerControl>((Control)view.ViewPanel));
        var report = (IJTXReportVariables)All(tree.Nodes).Last(n => n.Text == "Jobs of a user").Tag;
        Assert.Equal("", report.ReportVariables.GetProperty("USER"));

        DoubleClick(tree, @"Jobs\Users\Late jobs");
        // Late jobs has no variables, so it opens without adding a dialog.
        Assert.Equal(asked + 1, m_dialogs.Count);
        Assert.Equal("Late jobs", Find<ReportViewerControl>((Control)view.ViewPanel).Parent.Text);
    }

    [Fact]
    public void BothViewsRefuseANullApplication()
    {
        foreach (string name in new[] { "JTXReportView, ESRI.ArcGIS.JTXUI.Reports", "JTXSchedulingView, ESRI.ArcGIS.JTXUI.Scheduling" })
        {
            // The second argument lets Activator call a non-public constructor.
            var view = (IJTXView)Activator.CreateInstance(Type.GetType("ESRI.ArcGIS.JTXUI." + name, true), true);
            // Assert.Throws requires the exact Exception type, not a subclass.
            Assert.Contains("null application pointer", Assert.Throws<Exception>(() => view.OnCreate(null)).Message);
            Assert.Null(view.ViewPanel);
        }
    }
}
