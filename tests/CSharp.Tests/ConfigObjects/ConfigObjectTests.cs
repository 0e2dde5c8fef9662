/*
 * Tests adding, editing and deleting each kind of configuration object through the form's tree.
 * The constructor builds the form without shortcuts or default connection and connects P046
 * directly. Helpers select a node by full name, then run either the node's Invoke or a command
 * attached after the selection. Dialog answers write values into the dialog's fields by name
 * before pressing OK. Results are checked twice: in the list rows the selection shows and in the
 * database read through a fresh manager. Dispose closes every form the test left open before the
 * fixture restores the registry and deletes the folder.
 */
extern alias JTXConfigManager;
using System;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using Infragistics.Win.UltraWinListView;
using Infragistics.Win.UltraWinTree;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.Commands;
using JTXConfigManager::ESRI.ArcGIS.JTXUI.ConfigObjects;
using Xunit;
using ConfigManagerForm = JTXConfigManager::ESRI.ArcGIS.JTXUI.ConfigManagerForm;
using IJTXConfigObject = JTXConfigManager::ESRI.ArcGIS.JTXUI.IJTXConfigObject;
using Res = JTXConfigManager::ESRI.ArcGIS.JTXUI.Properties.Resources;

/// <summary>
/// The configuration objects of the configuration manager (046): each kind is added (AddCommand on its folder), edited
/// (the node's Invoke, as a double click or Edit runs it) and deleted (DeleteCommand) in the tree of ConfigManagerForm,
/// joined as Initialize joins it behind its licence check, on a copy of the sample database; the list shows the change.
/// </summary>
[Collection("WinForms")]
public partial class ConfigObjectTests : ConfigManagerFixture
{
    /// <summary>
    /// The form under test, shared by every helper of the class.
    /// </summary>
    readonly ConfigManagerForm f;
    /// <summary>
    /// The forms open before this test started, so Dispose closes only the ones the test opened.
    /// </summary>
    readonly Form[] m_open = Application.OpenForms.Cast<Form>().ToArray();

    // P046 has a table of survey results per job, not an extended property table yet.
    public ConfigObjectTests() : base(("P046", d => d.Replace("</JTXData>", "<SURVEY_INFO><Row OBJECTID=\"1\" JOB_ID=\"2\" HYDRANTS=\"12\" CHECKED=\"2026-01-15\"/></SURVEY_INFO></JTXData>")))
    {
        f = new ConfigManagerForm();
        // The keyboard shortcuts and the connection to the default are left out; the tree is
        // connected directly below.
        foreach (string step in new[] { "SetupMenusToolbars", "InitializeDatabaseObjects" })
            f.GetType().GetMethod(step, F).Invoke(f, null);
        // Selecting a node fills the list only because this handler is wired here.
        Tree.AfterSelect += (AfterNodeSelectEventHandler)Delegate.CreateDelegate(typeof(AfterNodeSelectEventHandler), f, f.GetType().GetMethod("trvObjects_AfterSelect", F));
        f.Show();
        ((IDatabaseObject)Tree.Nodes[0].Tag).Connect();
    }

    public override void Dispose()
    {
        // ToList copies the set first, since disposing a form changes Application.OpenForms while
        // it is being walked.
        foreach (Form open in Application.OpenForms.Cast<Form>().Except(m_open).ToList())
            open.Dispose();
        base.Dispose();
    }

    UltraTree Tree => Get<UltraTree>(f, "trvObjects");
    UltraListView List => Get<UltraListView>(f, "lvwProperties");
    /// <summary>
    /// Each access asks a new manager for P046, so checks go through the database manager rather
    /// than through the form's objects.
    /// </summary>
    IJTXDatabase Db => new JTXDatabaseManagerClass().GetDatabase("P046");
    /// <summary>
    /// For example In("A", "B") gives "P046\A\B".
    /// </summary>
    static string In(params string[] folders) => string.Join("\\", new[] { "P046" }.Concat(folders));
    UltraTreeNode At(string fullName) => All(Tree.Nodes).First(n => ((IJTXConfigObject)n.Tag).FullName == fullName);
    IJTXConfigObject Select(string fullName)
    {
        UltraTreeNode node = At(fullName);
        node.Selected = true;
        return (IJTXConfigObject)node.Tag;
    }

    /// <summary>The rows of the list that the folder's selection shows, columns joined by '|'.</summary>
    string[] Rows(string folder)
    {
        // Selecting the folder is what refreshes the list before its items are read.
        Select(folder);
        return List.Items.Cast<ListViewItem>().Select(i => string.Join("|", i.SubItems.Cast<ListViewItem.ListViewSubItem>().Take(List.Columns.Count).Select(s => s.Text))).ToArray();
    }

    /// <summary>Adds through the Add command of the folder (attached while it is selected).</summary>
    void Add(string folder, params Func<Form, DialogResult>[] answers) => Click<AddCommand>(folder, answers);

    /// <summary>
    /// Invoke is what a double click or Edit runs on the selected object; its dialogs are answered
    /// in order.
    /// </summary>
    void Edit(string fullName, params Func<Form, DialogResult>[] answers) => Answering(Select(fullName).Invoke, answers);

    /// <summary>
    /// The confirmation is answered by pressing its OK button, so the delete goes ahead.
    /// </summary>
    void Delete(string fullName) => Click<DeleteCommand>(fullName, box => { Get<Button>(box, "cmdOK").PerformClick(); return DialogResult.None; });

    /// <summary>Fills text boxes, checks the items of checked lists, then presses OK.</summary>
    static Func<Form, DialogResult> Fill(params (string control, object value)[] fields) => form =>
    {
        // With no fields, Fill() only presses OK.
        Set(form, fields);
        Get<Button>(form, "cmdOK").PerformClick();
        return DialogResult.None;
    };

    static void Set(Form form, params (string control, object value)[] fields)
    {
        foreach (var (name, value) in fields)
        {
            // The field is looked up on the form's own class only, public or not; a missing name
            // fails with a NullReferenceException.
            object control = form.GetType().GetField(name, F | BindingFlags.Public).GetValue(form);
            // CheckedListBox is tested before ListBox because it derives from it. Items named in
            // the string array are checked and all others unchecked.
            if (control is CheckedListBox list)
                for (int i = 0; i < list.Items.Count; i++) list.SetItemChecked(i, ((string[])value).Contains(list.Items[i].ToString()));
            else if (control is ListBox items) items.SelectedItem = value;
            else if (control is ComboBox combo) combo.SelectedIndex = combo.FindStringExact((string)value);
            else if (control is CheckBox check) check.Checked = (bool)value;
            else if (control is NumericUpDown number) number.Value = (int)value;
            else ((Control)control).Text = (string)value;
        }
    }

    /// <summary>Answers the window that stays open beside the manager (not modal), closing it if the answer did not.</summary>
    static void Modeless(string name, Func<Form, DialogResult> answer)
    {
        // Takes the last visible open form with that name; Last throws when there is none.
        Form form = Application.OpenForms.Cast<Form>().Last(x => x.Name == name && x.Visible);
        answer(form);
        if (form.Visible) form.Close();
    }

    /// <summary>Clicks a command attached while the object is selected, answering its dialogs.</summary>
    void Click<T>(string fullName, params Func<Form, DialogResult>[] answers) where T : IJTXToolbarButton, new()
    {
        // The object is selected before the command is created, so the command sees it when
        // attached.
        Select(fullName);
        T command = new T();
        command.Attach(f);
        Assert.True(command.Enabled);
        Answering(command.OnClick, answers);
    }

    /// <summary>
    /// Names are sorted so comparisons do not depend on the order the collection returns.
    /// </summary>
    static string[] Names<T>(int count, Func<int, T> item, Func<T, string> name) => Enumerable.Range(0, count).Select(i => name(item(i))).OrderBy(n => n).ToArray();

    /// <summary>Runs the action with answers that press OK with the values given, take the refusal and cancel. Returns the refusal.</summary>
    static string Refused(Action<Func<Form, DialogResult>[]> action, params (string control, object value)[] fields)
    {
        string said = null;
        // The first answer presses OK, which shows the refusal as a nested dialog answered by the
        // second. Returning Cancel then closes the form without saving.
        action(new Func<Form, DialogResult>[] { form => { Set(form, fields); Get<Button>(form, "cmdOK").PerformClick(); return DialogResult.Cancel; },
            box => { said = Message(box); return DialogResult.OK; } });
        return said;
    }

    static readonly string Users = In(Res.SecurityFolder, Res.UsersFolder), Groups = In(Res.SecurityFolder, Res.GroupsFolder);

    [Fact]
    public void UsersAreAddedEditedWithTheirGroupsAndDeletedAndATakenUserNameIsRefused()
    {
        // The new user joins the checked group, and the group's membership in the database shows
        // it.
        Add(Users, Fill(("txtUserName", "carol"), ("txtFullName", "Carol King"), ("txtEmail", "carol@example.com"), ("lstGroups", new[] { "Technicians" })));
        Assert.Contains("Carol King|carol|False", Rows(Users));
        Assert.Contains("carol", Members("Technicians"));
        // Editing replaces the group list: carol moves from Technicians to Administrators and
        // becomes an administrator.
        Edit(Users + "\\Carol King", Fill(("txtFullName", "Carol Kingsley"), ("chkAdministrator", true), ("lstGroups", new[] { "Administrators" })));
        Assert.Contains("Carol Kingsley|carol|True", Rows(Users));
        Assert.Contains("carol", Members("Administrators"));
        Assert.DoesNotContain("carol", Members("Technicians"));
        // "ALICE" is refused as a taken name, so user names are compared regardless of case.
        Assert.Equal(Res.ErrorOtherName, Refused(a => Add(Users, a), ("txtUserName", "ALICE")));
        Delete(Users + "\\Carol Kingsley");
        Assert.DoesNotContain(Rows(Users), r => r.Contains("|carol|"));
        // Deleting the user also removes it from its groups.
        Assert.DoesNotContain("carol", Members("Administrators"));
    }

    string[] Members(string group)
    {
        IJTXUserSet users = Db.ConfigurationManager.GetUserGroup(group).Users;
        return Names(users.Count, i => users[i], u => u.UserName);
    }

    [Fact]
    public void GroupsAreAddedEditedWithTheirUsersPrivilegesAndJobFiltersAndDeleted()
    {
        // The group is created with its users, privileges and job filter in one dialog.
        Add(Groups, Fill(("txtName", "Surveyors"), ("txtDescription", "Field crews"), ("lstUsers", new[] { "bob" }),
            ("lstPrivileges", new[] { "CloseJob", "CreateJob" }), ("lstFilters", new[] { "Open jobs only" })));
        Assert.Contains("Surveyors|Field crews", Rows(Groups));
        var group = (IJTXUserGroup2)Db.ConfigurationManager.GetUserGroup("Surveyors");
        Assert.Equal(new[] { "bob" }, Members("Surveyors"));
        Assert.Equal(new[] { "CloseJob", "CreateJob" }, Names(group.Privileges.Count, i => group.Privileges[i], p => p.Name));
        Assert.Equal("Open jobs only", group.JobFilters[0].Name);
        // The new lists replace the old ones: alice is added and CloseJob is dropped.
        Edit(Groups + "\\Surveyors", Fill(("txtDescription", "Survey crews"), ("lstUsers", new[] { "alice", "bob" }), ("lstPrivileges", new[] { "CreateJob" })));
        Assert.Contains("Surveyors|Survey crews", Rows(Groups));
        Assert.Equal(new[] { "alice", "bob" }, Members("Surveyors"));
        Assert.Equal(new[] { "CreateJob" }, Names(group.Privileges.Count, i => group.Privileges[i], p => p.Name));
        // An empty name is refused before anything is saved.
        Assert.Equal(Res.SpecifyName, Refused(a => Add(Groups, a), ("txtName", "")));
        Delete(Groups + "\\Surveyors");
        Assert.DoesNotContain(Rows(Groups), r => r.StartsWith("Surveyors"));
        Assert.Null(Db.ConfigurationManager.GetUserGroup("Surveyors"));
    }

    [Fact]
    public void PrivilegesAreAddedWithTheGroupsChosenEditedAndDeletedAndAnEmptyNameIsRefused()
    {
        // Users and their groups come from the domain; a privilege's groups are still managed here.
        ((IJTXConfigurationProperties)Db.ConfigurationManager).SetProperty("USE_USER_DOMAIN", "TRUE");
        // With users coming from the domain, the privilege's groups are chosen on its second tab.
        string privileges = In(Res.SecurityFolder, Res.PrivilegesFolder);
        Add(privileges, form =>
        {
            Set(form, ("txtName", "ApproveJobs"), ("txtDescription", "May approve jobs"));
            // cmdAdd opens a second dialog, answered by the Fill that checks Technicians, before
            // OK saves the privilege.
            Get<TabControl>(form, "tabControl1").SelectedIndex = 1;
            Get<Button>(form, "cmdAdd").PerformClick();
            Get<Button>(form, "cmdOK").PerformClick();
            return DialogResult.None;
        }, Fill(("lstItems", new[] { "Technicians" })));
        Assert.Contains("ApproveJobs|May approve jobs", Rows(privileges));
        Assert.Contains("Technicians", Names(((IJTXPrivilege2)Db.ConfigurationManager.GetPrivilege("ApproveJobs")).UserGroups.Count,
            i => ((IJTXPrivilege2)Db.ConfigurationManager.GetPrivilege("ApproveJobs")).UserGroups[i], g => g.Name));
        Edit(privileges + "\\ApproveJobs", Fill(("txtDescription", "Approves jobs")));
        Assert.Contains("ApproveJobs|Approves jobs", Rows(privileges));
        // A name of a single space is refused like an empty one.
        Assert.Equal(Res.SpecifyName, Refused(a => Add(privileges, a), ("txtName", " ")));
        Delete(privileges + "\\ApproveJobs");
        Assert.Null(Db.ConfigurationManager.GetPrivilege("ApproveJobs"));
    }

    [Fact]
    public void JobFiltersAreAddedEditedAndDeleted()
    {
        string filters = In(Res.SecurityFolder, Res.JobFiltersFolder);
        Add(filters, Fill(("txtName", "My jobs"), ("txtDescription", "Jobs assigned to me")));
        Edit(filters + "\\My jobs", Fill(("txtDescription", "Only my jobs")));
        Assert.Contains("My jobs|Only my jobs", Rows(filters));
        Delete(filters + "\\My jobs");
        // After the delete only the sample's own filter remains.
        Assert.Equal(new[] { "Open jobs only|Hides closed jobs" }, Rows(filters));
    }

    [Fact]
    public void DataWorkspacesAreAddedEditedAndDeletedAndAFeatureServiceOneKeepsItsURL()
    {
        string workspaces = In(Res.GeodatabaseFolder, Res.DataWorkspaceFolder);
        Add(workspaces, Fill(("txtName", "Roads"), ("txtDatabase", "Roads.xml")));
        // A relative database file is shown resolved against the connection folder.
        Assert.Contains("Roads|" + Path.Combine(m_dir, "Roads.xml"), Rows(workspaces));
        Edit(workspaces + "\\Roads", Fill(("txtName", "Road network")));
        Assert.Contains("Road network|" + Path.Combine(m_dir, "Roads.xml"), Rows(workspaces));
        Delete(workspaces + "\\Road network");
        Assert.Equal(new[] { "City data" }, Rows(workspaces).Select(r => r.Split('|')[0]));
        // A feature service workspace is added through its own command and keeps its URL.
        Click<AddFSDWCommand>(workspaces, form =>
        {
            Set(form, ("txtName", "Service"), ("txtURL", "https://example.com/arcgis/rest/services/Roads/FeatureServer"));
            Get<Button>(form, "cmdOK").PerformClick();
            return DialogResult.None;
        });
        Assert.Contains("Service|https://example.com/arcgis/rest/services/Roads/FeatureServer", Rows(workspaces));
    }

    [Fact]
    public void ExtendedPropertyTablesAreAddedEditedWithTheDisplayOfTheirFieldsAndDeleted()
    {
        string tables = In(Res.GeodatabaseFolder, Res.ExtendedPropertiesFolder);
        // The sample already relates PARCEL_INFO one-to-one, so adding another relationship for
        // that table is refused.
        Assert.Equal(new[] { "PARCEL_INFO|PARCEL_INFO|" + Res.CardinalityLabelOneToOne }, Rows(tables));
        Assert.Equal(Res.ErrorRelationshipExists, Refused(a => Add(tables, a), ("txtName", "Parcels"), ("cboTable", "PARCEL_INFO")));
        // SURVEY_INFO is the table the constructor added; it is joined one-to-many.
        Add(tables, Fill(("txtName", "Survey"), ("cboTable", "SURVEY_INFO"), ("cboCardinality", Res.CardinalityLabelOneToMany)));
        Assert.Contains("Survey|SURVEY_INFO|" + Res.CardinalityLabelOneToMany, Rows(tables));
        IJTXTableRelationship table = ((IJTXConfiguration2)Db.ConfigurationManager).GetTableRelationship("SURVEY_INFO");
        // The join uses JOB_ID, so job 2, which has a survey row, gains a SURVEY_INFO container.
        Assert.Equal("JOB_ID", table.LinkField);
        Assert.Contains("SURVEY_INFO", ((IJTXAuxProperties)Db.JobManager.GetJob(2)).ContainerNames);
        Edit(tables + "\\Survey", form =>
        {
            // Choosing the Date display for field CHECKED puts a date control into the preview
            // panel before OK is pressed.
            Set(form, ("txtName", "Hydrant survey"), ("lstFields", "CHECKED"), ("cboDisplayType", Res.DisplayTypeDate));
            Assert.IsType<JTXConfigManager::ESRI.ArcGIS.JTXUI.ExtendedPropControls.DateControl>(Get<Panel>(form, "pnlProperty").Controls[0]);
            return Fill()(form);
        });
        Assert.Contains("Hydrant survey|SURVEY_INFO|" + Res.CardinalityLabelOneToMany, Rows(tables));
        var fields = (IJTXAuxContainerConfig2)table;
        // The Date display is stored for the CHECKED field, found by its name among the table's
        // fields.
        Assert.Equal(jtxExtendedPropertiesDisplayType.jtxExtendedPropTypeDate, fields.get_DisplayType(Enumerable.Range(0, fields.Count).Single(i => fields.get_FieldName(i) == "CHECKED")));
        Delete(tables + "\\Hydrant survey");
        Assert.Null(((IJTXConfiguration2)Db.ConfigurationManager).GetTableRelationship("SURVEY_INFO"));
    }

    [Fact]
    public void MapsAreAddedEditedLinkedAndDeletedAndAMissingDocumentIsRefused()
    {
        string maps = In(Res.MapsFolder), document = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CityBase.mxd");
        // The map document comes from the test output folder; the empty description shows as an
        // empty column.
        Add(maps, Fill(("txtName", "Roads"), ("txtCategory", "Streets"), ("txtFile", document)));
        Assert.Contains("Roads|Streets||" + Res.No, Rows(maps));
        // A document path that does not exist is refused.
        Assert.Equal(Res.MapDocNotPresent, Refused(a => Add(maps, a), ("txtName", "Rivers"), ("txtFile", Path.Combine(m_dir, "Rivers.mxd"))));
        Edit(maps + "\\Roads", Fill(("txtDescription", "Road network")));
        Assert.Contains("Roads|Streets|Road network|" + Res.No, Rows(maps));
        string[] listed = null;
        // The link dialog lists the added map and is cancelled without linking anything.
        Click<LinkMapsCommand>(maps, form => { listed = Get<ListView>(form, "lvMaps").Items.Cast<ListViewItem>().Select(i => i.Text).ToArray(); return DialogResult.Cancel; });
        Assert.Contains("Roads", listed);
        Delete(maps + "\\Roads");
        // Deleting the node removes the map from the database.
        Assert.Null(((IJTXConfiguration3)Db.ConfigurationManager).GetJTXMap("Roads"));
    }
}
