using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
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
    readonly List<string> m_dialogs = new List<string>();
    readonly Queue<Action<Form>> m_answers = new Queue<Action<Form>>();
    Form m_answered;
    MainForm m_form;
    IJTXApplication m_app;

    public CommandTests()
    {
        Directory.CreateDirectory(m_dir);
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")).Replace("\"root\"", "\"" + Environment.UserName + "\"");
        File.WriteAllText(Path.Combine(m_dir, "P013.xml"), data);
        File.WriteAllText(Path.Combine(m_dir, "Second.xml"), data.Replace("Workflow Administrator", "Second Administrator"));
        File.WriteAllText(Path.Combine(m_dir, "Versioned.xml"), data.Replace("<JTX_JOBS oid=", "<JTX_JOBS versioned=\"true\" oid="));
        File.WriteAllText(Path.Combine(m_dir, "Other.xml"), data.Replace("\"" + Environment.UserName + "\"", "\"nobody\""));
        foreach (string alias in new[] { "P013", "Second", "Versioned", "Other" })
            File.WriteAllText(Path.Combine(m_dir, alias + ".jtc"), "<JTXConnection dataFile=\"" + alias + ".xml\"/>");
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        Set(Registry.CurrentUser, "Environment", "DEFAULT_JTX_DB", "P013");
        string copy = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER, "jtxuiconfig.xml");
        byte[] kept = File.Exists(copy) ? File.ReadAllBytes(copy) : null;
        File.Delete(copy);
        m_restore.Add(() => { if (kept != null) File.WriteAllBytes(copy, kept); else File.Delete(copy); });
        bool autoFit = ConfigurationCache.AutoFitWorkflow, autoSelect = ConfigurationCache.AutoSelectCurrentStep;
        m_restore.Add(() => { ConfigurationCache.AutoFitWorkflow = autoFit; ConfigurationCache.AutoSelectCurrentStep = autoSelect; });
        ConfigurationCache.InvalidateCache();
        Application.Idle += AnswerDialog;
        Open();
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
            key.SetValue(name, value);
        }
    }

    /// <summary>What Initialize does once the licence is held: the application on the database, attached to the window.</summary>
    void Open()
    {
        m_form = new MainForm();
        m_app = new JTXApplication(m_form, "P013");
        m_form.GetType().GetField("m_ipApplication", F).SetValue(m_form, m_app);
        Control.Attach(m_app);
        m_form.Show();
    }

    JTXMainControl Control => (JTXMainControl)m_form.GetType().GetField("m_jtxViewControl", F).GetValue(m_form);
    JTXDatabase Db => (JTXDatabase)m_app.CurrentDatabase;
    IJTXJob Job(int id) => Db.JobManager.GetJob(id);
    IJTXJobViewPanel View => (IJTXJobViewPanel)m_app.CurrentView.ViewPanel;
    int[] Listed => View.CurrentResults.JobIDs.ToArray();
    IEnumerable<string> History(string column) => Db.Store.Rows("JTX_HISTORY").Select(r => (string)r.Attribute(column));
    static string Text(string name) => ESRI.ArcGIS.JTXUI.Commands.Properties.Resources.ResourceManager.GetString(name);
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];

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
    void Answer(DialogResult result) => Answer(f => f.DialogResult = result);

    /// <summary>The menu item at the path (menu captions, then the command's), its menus dropped down as the user opens them.</summary>
    ToolStripMenuItem Item(params string[] path)
    {
        ToolStripItemCollection items = m_form.Controls.Find("", true).Length >= 0 ? Strips().OfType<MenuStrip>().Single().Items : null;
        ToolStripMenuItem item = null;
        foreach (string text in path)
        {
            item?.ShowDropDown();
            item = (item?.DropDownItems ?? items).OfType<ToolStripMenuItem>().Single(i => i.Text == text);
        }
        item.OwnerItem?.GetCurrentParent();
        return item;
    }

    IEnumerable<ToolStrip> Strips(Control c = null) => (c ?? m_form).Controls.Cast<Control>().SelectMany(x => x is ToolStrip t ? new[] { t } : Strips(x));

    void Click(params string[] path)
    {
        ToolStripMenuItem item = Item(path);
        Assert.True(item.Enabled, string.Join(" > ", path) + " is enabled");
        item.PerformClick();
        for (ToolStripItem i = item.OwnerItem; i != null; i = i.OwnerItem)
            ((ToolStripMenuItem)i).HideDropDown();
    }

    /// <summary>A toolbar button after the client's refresh of the toolbars.</summary>
    ToolStripItem Button(string text)
    {
        typeof(JTXMainControl).GetMethod("m_toolTimer_Tick", F).Invoke(Control, new object[] { null, EventArgs.Empty });
        return Strips().Where(s => !(s is MenuStrip)).SelectMany(s => s.Items.Cast<ToolStripItem>()).First(i => i.Text == text);
    }

    /// <summary>The jobs listed in the Jobs view, as a query of their IDs shows them, and selected in its list.</summary>
    void Select(params int[] ids)
    {
        IJTXQuery query = Db.CreateQuery();
        query.FieldNames = "JOB_ID,JOB_ID,JOB_NAME";
        query.WhereClause = "JOB_ID IN (" + string.Join(",", ids) + ")";
        View.SetJobResults(new JTXQueryResults(m_app) { XML = query.EvaluateXML() });
        UltraGrid grid = (UltraGrid)View.JobResultsPanels[0].GetType().GetField("m_jobQueryGrid", F).GetValue(View.JobResultsPanels[0]);
        grid.Selected.Rows.Clear();
        foreach (UltraGridRow row in grid.Rows)
            row.Selected = true;
        Assert.Equal(ids, View.SelectedJobs.Select(j => j.ID).OrderBy(i => i));
    }

    [Fact]
    public void CreateAJob()
    {
        Answer(f =>
        {
            JobTypeTree tree = Find<JobTypeTree>(f, "jobTypeTree");
            tree.SelectJobType(((IJTXConfiguration)Db.ConfigurationManager).JobTypes[1]);
            Find<NumericUpDown>(f, "numJobs").Value = 2;
            Find<Button>(f, "ok").PerformClick();
        });
        Click("&File", "&New Job...");
        Assert.Equal(new[] { 4, 5 }, Listed);
        Assert.Equal("Field Survey", Job(4).JobType.Name);
        Assert.Equal("Created", Job(5).Status.Name);
    }
}
