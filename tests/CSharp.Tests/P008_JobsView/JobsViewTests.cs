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
    const BindingFlags F = BindingFlags.NonPublic | BindingFlags.Instance;
    readonly string m_dir = Path.Combine(Path.GetTempPath(), "P008_" + Guid.NewGuid().ToString("N"));
    readonly List<Action> m_restore = new List<Action>();
    readonly Form m_form = new Form { ClientSize = new Size(1000, 700) };
    readonly List<string> m_dialogs = new List<string>();
    readonly Queue<Action<Form>> m_answers = new Queue<Action<Form>>();
    Form m_answered;
    JTXApplication m_app;

    public JobsViewTests()
    {
        Directory.CreateDirectory(m_dir);
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml"));
        File.WriteAllText(Path.Combine(m_dir, "P008.xml"), data.Replace("\"root\"", "\"" + Environment.UserName + "\""));
        File.WriteAllText(Path.Combine(m_dir, "P008.jtc"), "<JTXConnection dataFile=\"P008.xml\"/>");
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", null);
        string copy = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER, "jtxuiconfig.xml");
        byte[] kept = File.Exists(copy) ? File.ReadAllBytes(copy) : null;
        File.Delete(copy);
        m_restore.Add(() => { if (kept != null) File.WriteAllBytes(copy, kept); else File.Delete(copy); });
        ConfigurationCache.InvalidateCache();
        Application.Idle += AnswerDialog;
    }

    public void Dispose()
    {
        Application.Idle -= AnswerDialog;
        m_form.Dispose();
        m_restore.ForEach(a => a());
        ConfigurationCache.InvalidateCache();
        Directory.Delete(m_dir, true);
    }

    void Set(RegistryKey root, string path, string name, object value)
    {
        using (RegistryKey key = root.CreateSubKey(path))
        {
            object old = key.GetValue(name);
            m_restore.Add(() => { using (RegistryKey k = root.CreateSubKey(path)) if (old == null) k.DeleteValue(name, false); else k.SetValue(name, old); });
            if (value == null) key.DeleteValue(name, false); else key.SetValue(name, value);
        }
    }

    /// <summary>Each modal dialog is noted ("title: message") and answered in turn; one not expected is cancelled.</summary>
    void AnswerDialog(object sender, EventArgs e)
    {
        Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal && x != m_answered);
        if (f == null) return;
        m_answered = f;
        m_dialogs.Add(f.Text + ": " + f.GetType().GetField("msgbox_text", F)?.GetValue(f));
        if (m_answers.Count > 0) m_answers.Dequeue()(f);
        else f.DialogResult = DialogResult.Cancel;
    }

    void Answer(Action<Form> act) => m_answers.Enqueue(act);

    JTXJobView Open()
    {
        m_app = new JTXApplication(m_form, "P008");
        var control = new JTXMainControl { Dock = DockStyle.Fill };
        m_form.Controls.Add(control);
        control.Attach(m_app);
        m_form.Show();
        return (JTXJobView)m_app.CurrentView;
    }

    static object Get(object o, string field) => o.GetType().GetField(field, F).GetValue(o);
    static void Raise(Control c, string handler, EventArgs e) => typeof(Control).GetMethod(handler, F).Invoke(c, new object[] { e });
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];

    static string UIText(string name) => new System.Resources.ResourceManager("ESRI.ArcGIS.JTXUI.Properties.Resources", typeof(panelView).Assembly).GetString(name);
    panelView View => (panelView)m_app.CurrentView.ViewPanel;
    panelContents Contents => (panelContents)m_app.CurrentView.ContentsPanel;
    UltraTree Tree => (UltraTree)Get(Contents, "m_tree");
    UltraGrid Grid => (UltraGrid)Get(View.JobResultsPanels.OfType<subpanelResultsList>().Single(), "m_jobQueryGrid");
    T Panel<T>() => View.JobPanels.OfType<T>().Single();
    string[] Column(string key) => Grid.Rows.Select(r => r.Cells[key].Value?.ToString()).ToArray();
    UltraTreeNode Node(string text) => Tree.Nodes.SelectMany(Flatten).First(n => n.Text == text);
    static IEnumerable<UltraTreeNode> Flatten(UltraTreeNode n) => new[] { n }.Concat(n.Nodes.SelectMany(Flatten));

    /// <summary>A left or right click on the node of the query tree; a right click opens its menu, whose item is then clicked.</summary>
    void Click(UltraTreeNode node, string menuItem = null)
    {
        Rectangle r = node.Bounds;
        Raise(Tree, "OnMouseClick", new MouseEventArgs(menuItem == null ? MouseButtons.Left : MouseButtons.Right, 1, r.X + 2, r.Y + r.Height / 2, 0));
        if (menuItem == null) return;
        var menu = (ContextMenuStrip)Get(Contents, "contextMenu_jobQuery");
        menu.Close();
        var item = (ToolStripMenuItem)menu.Items.Find(menuItem, true)[0];
        Assert.True(item.Visible || item.OwnerItem != null, menuItem + " is offered");
        item.PerformClick();
    }

    [Fact]
    public void TheSavedQueryAndATemporarySearchListTheirJobsInTheResults()
    {
        Open();
        Click(Node("All jobs"));
        Assert.Equal(new[] { "Parcel split", "Hydrant survey", "Parcel split (review)" }, Column("Job Name"));
        Assert.Equal("3", System.Text.RegularExpressions.Regex.Match(m_app.StatusMessage, "[0-9]+").Value);

        IJTXQuery query = m_app.CurrentDatabase.CreateQuery();
        query.FieldNames = "JOB_ID,JOB_NAME";
        query.WhereClause = "JOB_TYPE_ID = 1";
        Contents.AddSearchQuery(new TempJobQuery(query), "");
        Click(Node(string.Format(UIText("SearchResultCount"), 1)));
        Assert.Equal(new[] { "Parcel split", "Parcel split (review)" }, Column("JOB_NAME"));
        Assert.Equal(2, Grid.Rows.Count);
    }

    /// <summary>Types the file name into the open or save dialog and clicks its button.</summary>
    static void ChooseFile(Form dialog, string path)
    {
        var owner = (FileDialog)dialog.GetType().GetField("owner", F).GetValue(dialog);
        ((ComboBox)typeof(FileDialog).GetField("fileNameComboBox", F).GetValue(owner)).Text = path;
        ((Button)typeof(FileDialog).GetField("openSaveButton", F).GetValue(owner)).PerformClick();
    }

    void ResultsMenu(string item, string dropDownItem = null)
    {
        var list = View.JobResultsPanels.OfType<subpanelResultsList>().Single();
        Raise(Grid, "OnMouseUp", new MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0));
        var menu = (ContextMenuStrip)Get(list, "contextMenuStrip");
        menu.Close();
        var menuItem = (ToolStripMenuItem)menu.Items.Find(item, true)[0];
        if (dropDownItem == null) menuItem.PerformClick();
        else menuItem.DropDownItems.Cast<ToolStripItem>().Single(x => x.Text == dropDownItem).PerformClick();
    }

    [Fact]
    public void TheResultsAreSortedGroupedAndUngroupedAndTheSortIsKeptWhenTheyRunAgain()
    {
        Open();
        IJTXQuery query = m_app.CurrentDatabase.CreateQuery();
        query.FieldNames = "JOB_ID,JOB_NAME,ASSIGNED_TO";
        Contents.AddSearchQuery(new TempJobQuery(query), "");
        UltraTreeNode search = Node(string.Format(UIText("SearchResultCount"), 1));
        Click(search);
        Assert.Equal(new[] { "Hydrant survey", "Parcel split", "Parcel split (review)" }, Column("JOB_NAME"));
        ResultsMenu("menuItem_groupColumns", "ASSIGNED_TO");
        Assert.Equal(new[] { "Technicians", "bob", "alice" }, Column("ASSIGNED_TO"));
        ResultsMenu("menuItem_ungroupColumns");
        Assert.Equal(0, Grid.DisplayLayout.Bands[0].SortedColumns.Count);

        Grid.DisplayLayout.Bands[0].Columns["ASSIGNED_TO"].SortIndicator = SortIndicator.Ascending;
        Click(search);
        Assert.Equal(new[] { "alice", "bob", "Technicians" }, Column("ASSIGNED_TO"));
    }

    [Fact]
    public void TheDefaultQueryIsSetRunsWhenTheViewLoadsAndIsCleared()
    {
        string key = Constants.CURRENT_USER_JTX_KEY + "\\DefaultQuery";
        Set(Registry.CurrentUser, key, "P008", null);
        Open();
        Assert.Equal(0, Grid.Rows.Count);
        Click(Node("All jobs"), "menuItem_makeDefault");
        Assert.Equal(1, Registry.CurrentUser.OpenSubKey(key).GetValue("P008"));

        Contents.Attach(m_app, m_app.CurrentView);
        Assert.Equal(3, Grid.Rows.Count);
        Assert.True(Node("All jobs").Selected);
        Click(Node("All jobs"), "menuItem_makeDefault");
        Assert.Null(Registry.CurrentUser.OpenSubKey(key).GetValue("P008"));
    }

    [Fact]
    public void TheResultsOfAQueryAreExportedToCsv()
    {
        Open();
        string csv = Path.Combine(m_dir, "jobs.csv");
        Answer(f => ChooseFile(f, csv));
        Answer(f => f.DialogResult = DialogResult.OK);
        Click(Node("All jobs"), "menuItem_exportToCSV");
        Assert.Equal(new[] { "\"Job Name\",\"Assigned To\",\"Due Date\"", "\"1\",\"Parcel split\",\"alice\",\"2026-02-01T00:00:00\"" },
            File.ReadAllLines(csv).Take(2));
        Assert.Equal(string.Format(UIText("ExportToCSVComplete"), csv), m_dialogs.Last().Split(new[] { ": " }, 2, StringSplitOptions.None)[1]);
    }

    [Fact]
    public void Probe()
    {
        JTXJobView view = Open();
        var pv = (panelView)view.ViewPanel;
        Console.WriteLine("results: " + string.Join(",", pv.JobResultsPanels.Select(p => p.GetType().Name)));
        Console.WriteLine("jobs: " + string.Join(",", pv.JobPanels.Select(p => p.GetType().Name)));
        Console.WriteLine(string.Join("\n", m_dialogs));
        foreach (string n in "subpanelResultsList subpanelResultsMap subpanelAOI subpanelDependencies subpanelHolds".Split(' '))
        {
            try { object o = Activator.CreateInstance(typeof(panelView).Assembly.GetType("ESRI.ArcGIS.JTXUI." + n));
                  if (o is IJTXJobPanel jp) jp.Attach(m_app); else ((IJTXJobResultsPanel)o).Attach(m_app); Console.WriteLine(n + " ok"); }
            catch (Exception ex) { Console.WriteLine(n + ": " + ex); }
        }
    }
}
