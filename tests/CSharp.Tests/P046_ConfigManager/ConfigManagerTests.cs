extern alias P046;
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
using Infragistics.Win.UltraWinListView;
using Infragistics.Win.UltraWinTree;
using Microsoft.Win32;
using P046::ESRI.ArcGIS.JTXUI.Commands;
using P046::ESRI.ArcGIS.JTXUI.ConfigObjects;
using Xunit;
using ConfigManagerForm = P046::ESRI.ArcGIS.JTXUI.ConfigManagerForm;
using IJTXConfigObject = P046::ESRI.ArcGIS.JTXUI.IJTXConfigObject;
using JTXConfigManagerDatabase = P046::ESRI.ArcGIS.JTXUI.JTXConfigManagerDatabase;
using Res = P046::ESRI.ArcGIS.JTXUI.Properties.Resources;
using Settings = P046::ESRI.ArcGIS.JTXUI.Properties.Settings;

/// <summary>
/// The configuration manager (046): ConfigManagerForm with its menus, shortcuts and database tree joined as Initialize
/// joins them behind its licence check, on copies of the sample database in a connection folder: P046 (the default,
/// whose administrator is the user running the tests), Other (whose users do not include that user) and Versioned
/// (whose job table is registered as versioned).
/// </summary>
[Collection("WinForms")]
public class ConfigManagerTests : IDisposable
{
    const BindingFlags F = BindingFlags.NonPublic | BindingFlags.Instance;
    readonly string m_dir = Path.Combine(Path.GetTempPath(), "P046_" + Guid.NewGuid().ToString("N"));
    readonly List<Action> m_restore = new List<Action>();

    public ConfigManagerTests()
    {
        Directory.CreateDirectory(m_dir);
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")).Replace("\"root\"", "\"" + Environment.UserName + "\"");
        File.WriteAllText(Path.Combine(m_dir, "P046.xml"), data);
        File.WriteAllText(Path.Combine(m_dir, "Other.xml"), data.Replace("\"" + Environment.UserName + "\"", "\"nobody\""));
        File.WriteAllText(Path.Combine(m_dir, "Versioned.xml"), data.Replace("<JTX_JOBS ", "<JTX_JOBS versioned=\"true\" "));
        foreach (string alias in new[] { "P046", "Other", "Versioned" })
            File.WriteAllText(Path.Combine(m_dir, alias + ".jtc"), "<JTXConnection dataFile=\"" + alias + ".xml\"/>");
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        Set(Registry.CurrentUser, "Environment", "DEFAULT_JTX_DB", "P046");
        Set(Registry.CurrentUser, Constants.CURRENT_USER_JTX_KEY, "ConnectByDefault", null);
        ConfigurationCache.InvalidateCache();
    }

    public void Dispose()
    {
        m_restore.ForEach(a => a());
        ConfigurationCache.InvalidateCache();
        Settings.Default.Reset();
        Directory.Delete(m_dir, true);
    }

    /// <summary>Sets (or, for null, removes) a registry value for this test; Dispose puts the old one back.</summary>
    void Set(RegistryKey root, string path, string name, object value)
    {
        using (RegistryKey key = root.CreateSubKey(path))
        {
            object old = key.GetValue(name);
            m_restore.Add(() => { using (RegistryKey k = root.CreateSubKey(path)) if (old == null) k.DeleteValue(name, false); else k.SetValue(name, old); });
            if (value == null) key.DeleteValue(name, false); else key.SetValue(name, value);
        }
    }

    static object Call(object o, string method, params object[] args) => o.GetType().GetMethod(method, F).Invoke(o, args);
    static T Get<T>(object o, string field) => (T)o.GetType().GetField(field, F).GetValue(o);
    static UltraTree Tree(ConfigManagerForm f) => Get<UltraTree>(f, "trvObjects");
    static UltraListView List(ConfigManagerForm f) => Get<UltraListView>(f, "lvwProperties");
    static UltraTreeNode Node(ConfigManagerForm f, string text) => Tree(f).Nodes.Cast<UltraTreeNode>().First(n => n.Text == text);
    static UltraTreeNode At(ConfigManagerForm f, string fullName) => All(Tree(f).Nodes).First(n => ((IJTXConfigObject)n.Tag).FullName == fullName);
    static readonly string Users = string.Join("\\", "P046", Res.SecurityFolder, Res.UsersFolder);
    static IEnumerable<UltraTreeNode> All(TreeNodesCollection nodes) => nodes.Cast<UltraTreeNode>().SelectMany(n => new[] { n }.Concat(All(n.Nodes)));
    static string[] Roots(ConfigManagerForm f)
    {
        Application.DoEvents();
        return Tree(f).Nodes.Cast<UltraTreeNode>().Select(n => n.Text).ToArray();
    }
    static string Db(string alias) => Res.DatabasePrefix + " " + alias;
    static string[] Rows(ConfigManagerForm f) => List(f).Items.Cast<ListViewItem>().Select(i => string.Join("|", i.SubItems.Cast<ListViewItem.ListViewSubItem>().Take(List(f).Columns.Count).Select(s => s.Text))).ToArray();
    static IEnumerable<Control> Controls(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(Controls(x)));

    /// <summary>What Initialize does once the licence is held: menus, shortcuts, the database tree and its events, and the connection to the default database when asked.</summary>
    static ConfigManagerForm Open()
    {
        var f = new ConfigManagerForm();
        Call(f, "SetupMenusToolbars");
        Call(f, "AddShortcuts");
        Call(f, "InitializeDatabaseObjects");
        Tree(f).AfterSelect += (AfterNodeSelectEventHandler)Delegate.CreateDelegate(typeof(AfterNodeSelectEventHandler), f, f.GetType().GetMethod("trvObjects_AfterSelect", F));
        if (ConnectByDefaultCommand.ConnectByDefault)
            Call(f, "ConnectToDefault");
        f.Show();
        return f;
    }

    static T Command<T>(ConfigManagerForm f) where T : IJTXToolbarItem, new()
    {
        T command = new T();
        command.Attach(f);
        return command;
    }

    /// <summary>Runs the action; the modal dialogs it shows are answered in turn (None: the answer closes the dialog itself).</summary>
    static void Answering(Action action, params Func<Form, DialogResult>[] answers)
    {
        var queue = new Queue<Func<Form, DialogResult>>(answers);
        var shown = new HashSet<Form>();
        EventHandler idle = (s, e) =>
        {
            Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal && !shown.Contains(x));
            if (dialog == null || queue.Count == 0) return;
            shown.Add(dialog);
            DialogResult result = queue.Dequeue()(dialog);
            if (result != DialogResult.None) dialog.DialogResult = result;
        };
        Application.Idle += idle;
        try { action(); }
        finally { Application.Idle -= idle; }
        Assert.Empty(queue);
    }

    static void Click(IJTXToolbarButton command, params Func<Form, DialogResult>[] answers)
    {
        Assert.True(command.Enabled);
        Answering(command.OnClick, answers);
    }

    static Func<Form, DialogResult> Fill(params (string box, string text)[] fields) => form =>
    {
        foreach (var (box, text) in fields)
            Get<TextBox>(form, box).Text = text;
        Get<Button>(form, "cmdOK").PerformClick();
        return DialogResult.None;
    };

    static string Message(Form box) => Get<string>(box, "msgbox_text");

    [Fact]
    public void StartShowsTheLicenceMessageAndStops()
    {
        string said = null;
        using (var f = new ConfigManagerForm())
            Answering(() => Assert.False((bool)Call(f, "Initialize", (object)new string[0])), box => { said = Message(box); return DialogResult.OK; });
        Assert.Equal(Res.UnableToInitialize, said);
    }

    [Fact]
    public void TreeListsEachConnectionAndConnectingListsTheFoldersAndTheirChildrenSortableByColumn()
    {
        using (ConfigManagerForm f = Open())
        {
            Assert.Equal(new[] { Db("Other"), Db("P046") + " (" + Res.DefaultSuffix + ")", Db("Versioned") }, Roots(f));
            Tree(f).Nodes[1].Selected = true;
            Click(Command<ConnectCommand>(f));
            Application.DoEvents();
            Assert.Equal(new[] { Res.GeodatabaseFolder, Res.JobComponentsFolder, Res.MainQueriesFolder, Res.MapsFolder, Res.NotificationsFolder, Res.ReportsFolder, Res.SecurityFolder },
                Tree(f).Nodes[1].Nodes.Cast<UltraTreeNode>().Select(n => n.Text));
            Assert.False(Command<ConnectCommand>(f).Enabled);

            At(f, Users).Selected = true;
            Assert.Equal(new[] { Res.FullNameColumn, Res.UsernameColumn, Res.AdminColumn }, List(f).Columns.Cast<ColumnHeader>().Select(c => c.Text));
            Assert.Equal(new[] { "Alice Martin|alice|False", "Bob Stone|bob|False", "Workflow Administrator|" + Environment.UserName + "|True" }, Rows(f));
            Call(List(f), "OnColumnClick", new ColumnClickEventArgs(0));
            Assert.Equal("Workflow Administrator", Rows(f)[0].Split('|')[0]);
            Call(List(f), "OnColumnClick", new ColumnClickEventArgs(0));
            Assert.Equal("Alice Martin", Rows(f)[0].Split('|')[0]);
        }
    }

    [Fact]
    public void ConnectRefusesNonAdministratorsAndVersionedSystemTables()
    {
        var other = new JTXConfigManagerDatabase("Other");
        Assert.Equal(Res.UserIsNotAdmin, Assert.Throws<Exception>(() => other.Connect()).Message);
        Assert.False(other.Connected);
        Assert.Equal(Res.SystemTablesVersioned, Assert.Throws<Exception>(() => new JTXConfigManagerDatabase("Versioned").Connect()).Message);
    }

    [Fact]
    public void DisconnectShutsTheDatabaseAndEmptiesTheCache()
    {
        var db = new JTXConfigManagerDatabase("P046");
        db.Connect();
        Assert.True(ConfigurationCache.IsInitialized);
        db.Disconnect();
        Assert.False(db.Connected);
        Assert.False(ConfigurationCache.IsInitialized);
    }

    [Fact]
    public void RefreshReadsTheSelectedFolderAgain()
    {
        using (ConfigManagerForm f = Open())
        {
            ((IDatabaseObject)Tree(f).Nodes[1].Tag).Connect();
            At(f, Users).Selected = true;
            IJTXUser user = ((IJTXConfigurationEdit)new JTXDatabaseManagerClass().GetDatabase("P046").ConfigurationManager).CreateUser();
            ((IJTXUserConfig)user).UserName = "carol";
            ((IJTXUserConfig)user).FullName = "Carol King";
            Assert.DoesNotContain("Carol King|carol|False", Rows(f));
            Click(Command<RefreshCommand>(f));
            Assert.Contains("Carol King|carol|False", Rows(f));
        }
    }

    [Fact]
    public void AddingAConnectionAndEditingItsPropertiesShowInTheTree()
    {
        using (ConfigManagerForm f = Open())
        {
            Click(Command<AddConnectionCommand>(f), Fill(("txtName", "Added"), ("txtDatabase", "P046.xml")));
            Assert.Contains(Db("Added"), Roots(f));
            Assert.True(File.Exists(Path.Combine(m_dir, "Added.jtc")));

            Node(f, Db("Added")).Selected = true;
            Click(Command<ConnectionPropertiesCommand>(f), Fill(("txtName", "Renamed")));
            Assert.Equal(new[] { Db("Other"), Db("P046") + " (" + Res.DefaultSuffix + ")", Db("Renamed"), Db("Versioned") }, Roots(f));
            Assert.Equal("P046.xml", new JTXDatabaseConnectionManagerClass().GetBasicConnectionProps("Renamed").GetProperty("DATABASE"));
        }
    }

    [Fact]
    public void TheDeleteKeyDeletesTheSelectedConnectionAfterAskingAndOnlyWithoutModifiers()
    {
        using (ConfigManagerForm f = Open())
        {
            Node(f, Db("Other")).Selected = true;
            Call(f, "ConfigManagerForm_KeyDown", f, new KeyEventArgs(Keys.Delete | Keys.Shift));
            Assert.Contains(Db("Other"), Roots(f));
            string asked = null;
            Answering(() => Call(f, "ConfigManagerForm_KeyDown", f, new KeyEventArgs(Keys.Delete)),
                box => { asked = Controls(box).OfType<Label>().Single().Text; Get<Button>(box, "cmdOK").PerformClick(); return DialogResult.None; });
            Assert.Equal(string.Format(Res.DelItemConfirm, Db("Other")), asked);
            Assert.DoesNotContain(Db("Other"), Roots(f));
            Assert.False(File.Exists(Path.Combine(m_dir, "Other.jtc")));
        }
    }

    [Fact]
    public void ContextMenusActOnTheSelectedObjectAndDeletingSelectsTheNearestRemainingAncestor()
    {
        using (ConfigManagerForm f = Open())
        {
            ((IDatabaseObject)Tree(f).Nodes[1].Tag).Connect();
            At(f, Users + "\\Bob Stone").Selected = true;
            ContextMenuStrip menu = Tree(f).ContextMenuStrip;
            Call(menu, "OnOpening", new System.ComponentModel.CancelEventArgs());
            Assert.Equal(new[] { Res.EditCaption, Res.DeleteCaption, Res.SendTo }, menu.Items.Cast<ToolStripItem>().Where(i => !(i is ToolStripSeparator)).Select(i => i.Text));
            Answering(() => menu.Items[1].PerformClick(), box => { Get<Button>(box, "cmdOK").PerformClick(); return DialogResult.None; });
            Assert.Null(new JTXDatabaseManagerClass().GetDatabase("P046").ConfigurationManager.GetUser("bob"));
            Assert.Equal(Res.UsersFolder, Tree(f).SelectedNodes[0].Text);
            Assert.DoesNotContain(Rows(f), r => r.StartsWith("Bob Stone"));
        }
    }

    [Fact]
    public void SetAsDefaultAndConnectByDefaultConnectTheNewDefaultOnTheNextStart()
    {
        using (ConfigManagerForm f = Open())
        {
            Assert.False(((IDatabaseObject)Tree(f).Nodes[1].Tag).IsConnected);
            Node(f, Db("Versioned")).Selected = true;
            Click(Command<SetAsDefaultCommand>(f));
            Assert.Equal("Versioned", new JTXDatabaseConnectionManagerClass().ActiveDatabaseName);
            Node(f, Db("Other")).Selected = true;
            Click(Command<SetAsDefaultCommand>(f));
            Assert.Equal(new[] { Db("Other") + " (" + Res.DefaultSuffix + ")", Db("P046"), Db("Versioned") }, Roots(f));
            Click(Command<ConnectByDefaultCommand>(f));
            Assert.True(Command<ConnectByDefaultCommand>(f).Checked);
        }
        new JTXDatabaseConnectionManagerClass().SetActiveDatabase("P046");
        using (ConfigManagerForm f = Open())
            Assert.True(((IDatabaseObject)Node(f, Db("P046") + " (" + Res.DefaultSuffix + ")").Tag).IsConnected);
    }

    [Fact]
    public void SystemSettingsAndUserPropertiesStoreWhatIsEntered()
    {
        using (ConfigManagerForm f = Open())
        {
            ((IDatabaseObject)Tree(f).Nodes[1].Tag).Connect();
            Tree(f).Nodes[1].Selected = true;
            Click(Command<SystemSettingsCommand>(f), form =>
            {
                DataGridView grid = Controls(form).OfType<DataGridView>().Single();
                grid.Rows.Cast<DataGridViewRow>().Single(r => (string)r.Cells[0].Value == "ZOOM_TO_AOI").Cells[1].Value = "FALSE";
                form.AcceptButton.PerformClick();
                return DialogResult.None;
            });
            IJTXDatabase db = new JTXDatabaseManagerClass().GetDatabase("P046");
            Assert.Equal("FALSE", ((IJTXConfigurationProperties)db.ConfigurationManager).GetProperty("ZOOM_TO_AOI"));

            Click(Command<UserPropertiesCommand>(f), form =>
            {
                Assert.True(Get<TextBox>(form, "txtDatabase").ReadOnly);
                return Fill(("txtUser", "gisowner"), ("txtPassword", "secret"))(form);
            });
            Assert.Contains(((JTXDatabase)db).Store.Rows("JTX_LOGIN_INFO"), r => (string)r.Attribute("DATABASE_ID") == "system" && (string)r.Attribute("USER_NAME") == "gisowner");
        }
    }

    [Fact]
    public void AboutHelpAndExitWhichSavesTheWindowPlacementThatTheNextStartRestores()
    {
        using (ConfigManagerForm f = Open())
        {
            string version = null;
            Click(Command<AboutCommand>(f), form => { version = Controls(form).OfType<Label>().Last().Text; return DialogResult.OK; });
            Assert.Contains(typeof(ConfigManagerForm).Assembly.GetName().Version.ToString(), version);
            // Help opens the help file of the install folder; Mono has no help viewer for it and says so.
            string help = null;
            Click(Command<HelpCommand>(f), box => { help = Message(box); return DialogResult.OK; });
            Assert.Contains(Constants.HELPCHM_NAME, help);

            f.Bounds = new Rectangle(40, 30, 700, 500);
            Click(Command<ExitCommand>(f));
            Assert.True(f.IsDisposed || !f.Visible);
        }
        using (ConfigManagerForm f = Open())
        {
            Assert.Equal(new Size(700, 500), f.Size);
            Assert.Equal(new Point(40, 30), f.Location);
        }
    }
}
