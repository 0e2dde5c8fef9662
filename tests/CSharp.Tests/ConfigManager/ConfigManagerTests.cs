/*
 * Drives the configuration manager form without its licence check. Open runs, by reflection, the
 * setup steps that Initialize runs. Each command is created fresh and attached to the form, as its
 * toolbar would be. Click then presses it while the fixture's Answering replies to each modal
 * dialog in turn. Tests read the tree and property list through private fields and check results
 * against a separate JTX manager or the files in the connection folder. The constructor removes
 * ConnectByDefault, so each test starts with every connection disconnected unless it connects one
 * itself.
 */
extern alias JTXConfigManager;
using System;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Linq;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;
using Infragistics.Win.UltraWinListView;
using Infragistics.Win.UltraWinTree;
using Microsoft.Win32;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.Commands;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.ConfigObjects;
using Xunit;
using ConfigManagerForm = JTXConfigManager::ESRI.ArcGIS.JTXUI.ConfigManagerForm;
using IJTXConfigObject = JTXConfigManager::ESRI.ArcGIS.JTXUI.IJTXConfigObject;
using JTXConfigManagerDatabase = JTXConfigManager::ESRI.ArcGIS.JTXUI.JTXConfigManagerDatabase;
using Res = JTXConfigManager::ESRI.ArcGIS.JTXUI.Properties.Resources;
using Settings = JTXConfigManager::ESRI.ArcGIS.JTXUI.Properties.Settings;

/// <summary>
/// The configuration manager (046): ConfigManagerForm with its menus, shortcuts and database tree joined as Initialize
/// joins them behind its licence check, on copies of the sample database in a connection folder: P046 (the default,
/// whose administrator is the user running the tests), Other (whose users do not include that user) and Versioned
/// (whose job table is registered as versioned).
/// </summary>
[Collection("WinForms")]
public class ConfigManagerTests : ConfigManagerFixture
{
    /// <summary>
    /// Each change runs on the sample after the fixture has already put the current user name in
    /// place of "root", which is why Other can find that quoted name and swap it for "nobody";
    /// Versioned only adds an attribute to the opening tag of the job table.
    /// </summary>
    public ConfigManagerTests() : base(("P046", d => d), ("Other", d => d.Replace("\"" + Environment.UserName + "\"", "\"nobody\"")), ("Versioned", d => d.Replace("<JTX_JOBS ", "<JTX_JOBS versioned=\"true\" ")))
    {
        // Removing the value keeps Open from connecting the default database; the fixture puts the
        // previous value back when the test ends.
        Set(Registry.CurrentUser, Constants.CURRENT_USER_JTX_KEY, "ConnectByDefault", null);
    }

    public override void Dispose()
    {
        // The base restores the registry values and deletes the connection folder before the saved
        // user settings are reset.
        base.Dispose();
        // Resetting here keeps the window placement that Exit stores from reaching the next test,
        // whose first Open would otherwise restore it.
        Settings.Default.Reset();
    }

    /// <summary>
    /// GetMethod returns null for a missing name, so a wrong name fails with a
    /// NullReferenceException, and errors thrown inside the method arrive wrapped in a
    /// TargetInvocationException.
    /// </summary>
    static object Call(object o, string method, params object[] args) => o.GetType().GetMethod(method, F).Invoke(o, args);
    static UltraTree Tree(ConfigManagerForm f) => Get<UltraTree>(f, "trvObjects");
    static UltraListView List(ConfigManagerForm f) => Get<UltraListView>(f, "lvwProperties");
    /// <summary>
    /// Only top-level nodes are searched and text must match exactly, so the default connection
    /// must be named with its suffix.
    /// </summary>
    static UltraTreeNode Node(ConfigManagerForm f, string text) => Tree(f).Nodes.Cast<UltraTreeNode>().First(n => n.Text == text);
    /// <summary>
    /// Searches every loaded node depth-first by the full name of its configuration object; First
    /// throws when no node matches, for example before the connection is opened.
    /// </summary>
    static UltraTreeNode At(ConfigManagerForm f, string fullName) => All(Tree(f).Nodes).First(n => ((IJTXConfigObject)n.Tag).FullName == fullName);
    /// <summary>
    /// For example "P046", the security folder and the users folder, joined with backslashes.
    /// </summary>
    static readonly string Users = string.Join("\\", "P046", Res.SecurityFolder, Res.UsersFolder);
    static string[] Roots(ConfigManagerForm f)
    {
        // Processing pending messages first lets a tree rebuilt by the last command settle before
        // its texts are read.
        Application.DoEvents();
        return Tree(f).Nodes.Cast<UltraTreeNode>().Select(n => n.Text).ToArray();
    }
    /// <summary>
    /// For example Db("Other") is the database prefix, a space, then "Other".
    /// </summary>
    static string Db(string alias) => Res.DatabasePrefix + " " + alias;
    /// <summary>
    /// Each item becomes its texts for the visible columns only, joined by '|', for example "Alice
    /// Martin|alice|False".
    /// </summary>
    static string[] Rows(ConfigManagerForm f) => List(f).Items.Cast<ListViewItem>().Select(i => string.Join("|", i.SubItems.Cast<ListViewItem.ListViewSubItem>().Take(List(f).Columns.Count).Select(s => s.Text))).ToArray();

    /// <summary>What Initialize does once the licence is held: menus, shortcuts, the database tree and its events, and the connection to the default database when asked.</summary>
    static ConfigManagerForm Open()
    {
        var f = new ConfigManagerForm();
        Call(f, "SetupMenusToolbars");
        Call(f, "AddShortcuts");
        Call(f, "InitializeDatabaseObjects");
        // The list only follows the selection because this handler is wired here; selecting a node
        // without it would leave the list unchanged.
        Tree(f).AfterSelect += (AfterNodeSelectEventHandler)Delegate.CreateDelegate(typeof(AfterNodeSelectEventHandler), f, f.GetType().GetMethod("trvObjects_AfterSelect", F));
        // This stays false unless a test turns it on, as the default-database test does for its
        // second Open.
        if (ConnectByDefaultCommand.ConnectByDefault)
            Call(f, "ConnectToDefault");
        f.Show();
        return f;
    }

    static T Command<T>(ConfigManagerForm f) where T : IJTXToolbarItem, new()
    {
        // A new command per call reads the form's current selection and state; after connecting, a
        // new ConnectCommand reports itself disabled.
        T command = new T();
        command.Attach(f);
        return command;
    }

    static void Click(IJTXToolbarButton command, params Func<Form, DialogResult>[] answers)
    {
        // The command must be enabled before it is pressed, so a greyed-out action fails the test
        // instead of running.
        Assert.True(command.Enabled);
        Answering(command.OnClick, answers);
    }

    /// <summary>
    /// Returning None leaves closing to the OK button; Answering cancels the dialog if it is still
    /// open afterwards.
    /// </summary>
    static Func<Form, DialogResult> Fill(params (string box, string text)[] fields) => form =>
    {
        foreach (var (box, text) in fields)
            Get<TextBox>(form, box).Text = text;
        Get<Button>(form, "cmdOK").PerformClick();
        return DialogResult.None;
    };

    [Fact]
    public void StartShowsTheLicenceMessageAndStops()
    {
        string said = null;
        using (var f = new ConfigManagerForm())
            Answering(() => Assert.False((bool)Call(f, "Initialize", (object)new string[0])), box => { said = Message(box); return DialogResult.OK; });
        Assert.Equal(Res.ErrorNotLicensed, said);
    }

    [Fact]
    public void TreeListsEachConnectionAndConnectingListsTheFoldersAndTheirChildrenSortableByColumn()
    {
        using (ConfigManagerForm f = Open())
        {
            // Connections are listed in this order with the default marked by its suffix, so
            // Nodes[1] below is P046.
            Assert.Equal(new[] { Db("Other"), Db("P046") + " (" + Res.DefaultSuffix + ")", Db("Versioned") }, Roots(f));
            Tree(f).Nodes[1].Selected = true;
            Click(Command<ConnectCommand>(f));
            Application.DoEvents();
            // Connecting fills the connection node with these folders in this order.
            Assert.Equal(new[] { Res.GeodatabaseFolder, Res.JobComponentsFolder, Res.MainQueriesFolder, Res.MapsFolder, Res.NotificationsFolder, Res.ReportsFolder, Res.SecurityFolder },
                Tree(f).Nodes[1].Nodes.Cast<UltraTreeNode>().Select(n => n.Text));
            Assert.False(Command<ConnectCommand>(f).Enabled);

            At(f, Users).Selected = true;
            Assert.Equal(new[] { Res.FullNameColumn, Res.UsernameColumn, Res.AdminColumn }, List(f).Columns.Cast<ColumnHeader>().Select(c => c.Text));
            // Only the current user is an administrator, because the fixture wrote that name over
            // the sample's administrator.
            Assert.Equal(new[] { "Alice Martin|alice|False", "Bob Stone|bob|False", "Workflow Administrator|" + Environment.UserName + "|True" }, Rows(f));
            // The first click on column 0 puts "Workflow Administrator" on top, the last name
            // first. The second click puts "Alice Martin" first again.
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
        // Connect refuses with a plain Exception whose message is the resource text, and the
        // database stays disconnected.
        Assert.Equal(Res.UserIsNotAdmin, Assert.Throws<Exception>(() => other.Connect()).Message);
        Assert.False(other.Connected);
        var versioned = new JTXConfigManagerDatabase("Versioned");
        Assert.Equal(Res.SystemTablesVersioned, Assert.Throws<Exception>(() => versioned.Connect()).Message);
        Assert.False(versioned.Connected);
    }

    [Fact]
    public void DisconnectShutsTheDatabaseAndEmptiesTheCache()
    {
        var db = new JTXConfigManagerDatabase("P046");
        db.Connect();
        // Connecting fills the shared configuration cache, and disconnecting must empty it again.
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
            // The user is created through a separate database object, not the form, so the already
            // shown list does not include it until Refresh reads the folder again.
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
            // The new connection is written as Added.jtc into the connection folder that the
            // fixture registered as ConnPath.
            Click(Command<AddConnectionCommand>(f), Fill(("txtName", "Added"), ("txtDatabase", "P046.xml")));
            Assert.Contains(Db("Added"), Roots(f));
            Assert.True(File.Exists(Path.Combine(m_dir, "Added.jtc")));

            Node(f, Db("Added")).Selected = true;
            Click(Command<ConnectionPropertiesCommand>(f), Fill(("txtName", "Renamed")));
            // After the rename the roots stay ordered by alias, and the renamed connection keeps
            // its database file.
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
            // With Shift held the Delete key does nothing; only the bare key deletes.
            Call(f, "ConfigManagerForm_KeyDown", f, new KeyEventArgs(Keys.Delete | Keys.Shift));
            Assert.Contains(Db("Other"), Roots(f));
            string asked = null;
            Answering(() => Call(f, "ConfigManagerForm_KeyDown", f, new KeyEventArgs(Keys.Delete)),
                box => { asked = Controls(box).OfType<Label>().Single().Text; Get<Button>(box, "cmdOK").PerformClick(); return DialogResult.None; });
            Assert.Equal(string.Format(Res.DelItemConfirm, Db("Other")), asked);
            Assert.DoesNotContain(Db("Other"), Roots(f));
            // Deleting a connection also removes its connection file.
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
            // Raising Opening by reflection fills the menu for the selected node, as a right click
            // would.
            Call(menu, "OnOpening", new System.ComponentModel.CancelEventArgs());
            Assert.Equal(new[] { Res.EditCaption, Res.DeleteCaption, Res.SendTo }, menu.Items.Cast<ToolStripItem>().Where(i => !(i is ToolStripSeparator)).Select(i => i.Text));
            // Items[1] is Delete here, since no separator comes before it; the confirmation is
            // answered with OK.
            Answering(() => menu.Items[1].PerformClick(), box => { Get<Button>(box, "cmdOK").PerformClick(); return DialogResult.None; });
            Assert.Null(new JTXDatabaseManagerClass().GetDatabase("P046").ConfigurationManager.GetUser("bob"));
            // With the user gone, the users folder becomes the selection and the list no longer
            // shows the deleted user.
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
            // Setting a default changes the active database name at once; the second click moves
            // the default to Other.
            Assert.Equal("Versioned", new JTXDatabaseConnectionManagerClass().ActiveDatabaseName);
            Node(f, Db("Other")).Selected = true;
            Click(Command<SetAsDefaultCommand>(f));
            Assert.Equal(new[] { Db("Other") + " (" + Res.DefaultSuffix + ")", Db("P046"), Db("Versioned") }, Roots(f));
            Click(Command<ConnectByDefaultCommand>(f));
            // A new command reads the setting again, so Checked shows that the click turned it on.
            Assert.True(Command<ConnectByDefaultCommand>(f).Checked);
        }
        // The default is moved back to P046 outside the form, so the next Open must connect P046
        // because ConnectByDefault is now on.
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
                // The grid is found by its type since it is the form's only grid; the row is
                // matched by property name and its value cell changed.
                grid.Rows.Cast<DataGridViewRow>().Single(r => (string)r.Cells[0].Value == "ZOOM_TO_AOI").Cells[1].Value = "FALSE";
                form.AcceptButton.PerformClick();
                return DialogResult.None;
            });
            IJTXDatabase db = new JTXDatabaseManagerClass().GetDatabase("P046");
            Assert.Equal("FALSE", ((IJTXConfigurationProperties)db.ConfigurationManager).GetProperty("ZOOM_TO_AOI"));

            Click(Command<UserPropertiesCommand>(f), form =>
            {
                // The database box cannot be edited; only the user name and password are filled
                // in.
                Assert.True(Get<TextBox>(form, "txtDatabase").ReadOnly);
                return Fill(("txtUser", "gisowner"), ("txtPassword", "secret"))(form);
            });
            // The login is stored as a row of JTX_LOGIN_INFO whose DATABASE_ID is "system".
            Assert.Contains(((JTXDatabase)db).Store.Rows("JTX_LOGIN_INFO"), r => (string)r.Attribute("DATABASE_ID") == "system" && (string)r.Attribute("USER_NAME") == "gisowner");
        }
    }

    [Fact]
    public void AboutHelpAndExitWhichSavesTheWindowPlacementThatTheNextStartRestores()
    {
        using (ConfigManagerForm f = Open())
        {
            string version = null;
            // The About dialog's last label holds the version text.
            Click(Command<AboutCommand>(f), form => { version = Controls(form).OfType<Label>().Last().Text; return DialogResult.OK; });
            Assert.Contains(typeof(ConfigManagerForm).Assembly.GetName().Version.ToString(), version);
            // Help opens the help file of the install folder; Mono has no help viewer for it and says so.
            string help = null;
            Click(Command<HelpCommand>(f), box => { help = Message(box); return DialogResult.OK; });
            Assert.Contains(Constants.HELPCHM_NAME, help);

            // These bounds must survive Exit, which closes or hides the form, so that the second
            // Open shows them again.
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

    /// <summary>A string of the UI core's resources (the publish wizard's messages).</summary>
    static string UIText(string name) => (string)typeof(PublishAsService).Assembly.GetType("ESRI.ArcGIS.JTXUI.Properties.Resources").GetProperty(name, BindingFlags.Static | BindingFlags.NonPublic).GetValue(null);

    /// <summary>
    /// Answers Publish as Service's wizard: picks the kind of service on its first page, then fills each page shown with
    /// the next action and goes on with Next (the last page's Next opens the service editor).
    /// </summary>
    static Func<Form, DialogResult> Wizard(int kind, params Action<Control>[] pages) => form =>
    {
        // The wizard's pages live in panel_container; the first page's radio buttons choose the
        // kind of service by position.
        Control panel = Get<Panel>(form, "panel_container");
        panel.Controls[0].Controls.OfType<RadioButton>().ElementAt(kind).Checked = true;
        Get<Button>(form, "btnNext").PerformClick();
        foreach (Action<Control> fill in pages)
        {
            // Only the current page is visible, so that page receives the next fill action.
            fill(panel.Controls.Cast<Control>().Single(c => c.Visible));
            // UpdateButtonEnabled is called by reflection so that Next reflects the values just
            // entered before it is pressed.
            Call(form, "UpdateButtonEnabled");
            Get<Button>(form, "btnNext").PerformClick();
        }
        return DialogResult.None;
    };

    /// <summary>
    /// The page must hold exactly one text box, or Single throws.
    /// </summary>
    static void Enter(Control page, string text) => page.Controls.OfType<TextBox>().Single().Text = text;
    /// <summary>
    /// Searches nested controls as well, by Name; Single throws when none or several match.
    /// </summary>
    static Control Box(Form form, string name) => Controls(form).Single(c => c.Name == name);

    /// <summary>Publish as Service on the connected database, its dialogs answered in turn.</summary>
    static void Publish(params Func<Form, DialogResult>[] answers)
    {
        using (ConfigManagerForm f = Open())
        {
            ((IDatabaseObject)Tree(f).Nodes[1].Tag).Connect();
            // Selecting the connected database enables the publish command.
            Tree(f).Nodes[1].Selected = true;
            Click(Command<SimplePublishCommand>(f), answers);
        }
    }

    [Fact]
    public void PublishAsServiceSavesTheServiceDefinitionInTheFolderGiven()
    {
        string said = null;
        // Kind 1 asks for a name and then a folder; the editor is accepted unchanged, and the
        // final message names the saved file.
        Publish(Wizard(1, page => Enter(page, "Parcels"), page => Enter(page, m_dir)),
            editor => { editor.AcceptButton.PerformClick(); return DialogResult.None; },
            box => { said = Message(box); return DialogResult.OK; });
        string file = Path.Combine(m_dir, "Parcels.sd");
        Assert.Equal(string.Format(UIText("ServiceDefinitionSaved"), file), said);
        // The saved definition keeps 2 as the maximum instance count, the value the editor was
        // left with.
        Assert.Equal("2", XElement.Load(file).Elements("Property").Single(p => (string)p.Attribute("name") == Constants.JTXSO_SERVICE_MAXINSTANCES).Attribute("value").Value);
    }

    [Fact]
    public void PublishAsServiceRefusesANameWithADotThenPublishesToTheServerChosen()
    {
        string server = Path.Combine(m_dir, "localhost.ags"), refused = null, said = null;
        // This connection file in the connection folder appears as the second choice of the server
        // list, picked below with index 1.
        File.WriteAllText(server, "<AGSConnection url=\"http://localhost/arcgis/admin\"/>");
        // Next on the first page rejects "Jobs.Tracking" with a message box answered OK. The first
        // page stays shown, so the second action retypes the name as "Tracking" and the third
        // enters the folder "Work". The result is "Work/Tracking".
        Publish(Wizard(0, page => { page.Controls.OfType<ComboBox>().Single().SelectedIndex = 1; Enter(page, "Jobs.Tracking"); }, page => Enter(page, "Tracking"), page => Enter(page, "Work")),
            box => { refused = Message(box); return DialogResult.OK; },
            editor => { Box(editor, "txt_MinInstances").Text = "2"; editor.AcceptButton.PerformClick(); return DialogResult.None; },
            box => { said = Message(box); return DialogResult.OK; });
        Assert.Equal(UIText("ServiceDefinitionInvalidServiceName"), refused);
        Assert.Equal(string.Format(UIText("ServicePublished"), "Work/Tracking", "http://localhost/arcgis/admin"), said);
        XElement service = XElement.Load(server).Elements("Service").Single();
        // The server file gains one Service element with that name, the JTX type and the minimum
        // instance count set in the editor.
        Assert.Equal(new[] { "Work/Tracking", Constants.JTXSO_TYPE_NAME, "2" }, new[] { "name", "type", "minInstances" }.Select(a => (string)service.Attribute(a)));
    }

    [Fact]
    public void PublishAsServiceShowsTheAOIPageWhileItsBoxIsTickedAndPublishesToTheRootFolderWhenNoneIsGiven()
    {
        string server = Path.Combine(m_dir, "localhost.ags"), said = null;
        File.WriteAllText(server, "<AGSConnection url=\"http://localhost/arcgis/admin\"/>");
        // The folder page is left empty, so the service is published at the root under its bare
        // name.
        Publish(Wizard(0, page => { page.Controls.OfType<ComboBox>().Single().SelectedIndex = 1; Enter(page, "Tracking"); }, page => { }),
            editor =>
            {
                ListBox pages = Controls(editor).OfType<ListBox>().Single();
                CheckBox aoi = (CheckBox)Box(editor, "chkAOI");
                // Counts how many AOI capability pages the editor's page list shows; it follows
                // the AOI box as it is ticked and cleared.
                int shown() => pages.Items.OfType<ESRI.ArcGIS.JTXUI.PublishToArcGISServer.AOICapabilitiesControl>().Count();
                Assert.Equal(0, shown());
                aoi.Checked = true;
                Assert.Equal(1, shown());
                aoi.Checked = false;
                Assert.Equal(0, shown());
                editor.AcceptButton.PerformClick();
                return DialogResult.None;
            },
            box => { said = Message(box); return DialogResult.OK; });
        Assert.Equal(string.Format(UIText("ServicePublished"), "Tracking", "http://localhost/arcgis/admin"), said);
        Assert.Equal("Tracking", (string)XElement.Load(server).Elements("Service").Single().Attribute("name"));
    }

    [Fact]
    public void PublishAsServiceReplacesTheServiceChosenStartingFromItsSettings()
    {
        string server = Path.Combine(m_dir, "localhost.ags"), said = null;
        // The server already holds Work/Tracking with 3 to 5 instances; the replace path must
        // start from these values.
        File.WriteAllText(server, "<AGSConnection url=\"http://localhost/arcgis/admin\"><Service name=\"Work/Tracking\" type=\"WMServer\" cluster=\"\" minInstances=\"3\" maxInstances=\"5\" usageTimeout=\"600\" waitTimeout=\"60\" idleTimeout=\"0\"/></AGSConnection>");
        Publish(Wizard(2, page =>
            {
                page.Controls.OfType<ComboBox>().Single().SelectedIndex = 1;
                // Kind 2 lists the server's services in a grid; selecting its first row chooses
                // the service to replace.
                page.Controls.OfType<DataGridView>().Single().Rows[0].Selected = true;
            }),
            editor =>
            {
                Assert.Equal("3", Box(editor, "txt_MinInstances").Text);
                Box(editor, "txt_MaxInstances").Text = "6";
                editor.AcceptButton.PerformClick();
                return DialogResult.None;
            },
            box => { said = Message(box); return DialogResult.OK; });
        Assert.Equal(string.Format(UIText("ServiceReplaced"), "Work/Tracking", "http://localhost/arcgis/admin"), said);
        XElement service = XElement.Load(server).Elements("Service").Single();
        // The minimum stays at the existing 3 while only the maximum changes to 6.
        Assert.Equal(new[] { "3", "6" }, new[] { "minInstances", "maxInstances" }.Select(a => (string)service.Attribute(a)));
    }
}
