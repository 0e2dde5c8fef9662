/*
 * Runs the administration toolbar's commands the way the host does. Each command is built with
 * OnCreate on an application that holds an editor and the workflow extension bound to the sample
 * database. It is then clicked while an Application.Idle handler answers the modal dialogs it
 * opens, one queued answer per dialog, in order. The constructor makes the current Windows user an
 * administrator in the store and clears ConfigurationCache so the flag is read anew. Results are
 * read back from the document, the caption, the XML store, the registry and files in temporary
 * folders. The namespaces at the end supply the task assistant helper that the store-workflow
 * dialog loads from a copied assembly, fed through AppDomain data slots.
 */
using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using System.Xml.Linq;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Editor;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.JTXExt;
using ESRI.ArcGIS.JTXUI;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// The administration toolbar and commands in the host stand-in, as ArcMap joins them (OnCreate with the application,
/// Enabled, OnClick), on the sample database with the current user as its administrator.
/// </summary>
[Collection("WinForms")]
public class AdminToolbarTests
{
    /// <summary>
    /// xUnit makes a new instance for each test method, so each test builds this database and its
    /// store from SampleDatabase.xml beside the test assembly.
    /// </summary>
    readonly JTXDatabase m_db = new JTXDatabase("Sample", new JTXDataStore(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")));
    readonly MxApplicationClass m_app = new MxApplicationClass();
    readonly EditorClass m_editor = new EditorClass();
    readonly JTXExtensionClass m_ext;
    IMxDocument Doc => (IMxDocument)m_app.Document;
    IJTXJobTypeSet JobTypes => m_db.ConfigurationManager.JobTypes;

    public AdminToolbarTests()
    {
        // The editor and the extension join the application's extensions before any command's
        // OnCreate runs, so Create hands every command an application that already holds both.
        m_ext = new JTXExtensionClass { Name = "JTX Administration Extension", Database = m_db };
        m_app.Extensions.Add(m_editor);
        m_app.Extensions.Add(m_ext);
        Administrator(true);
        // Clears cached configuration so the commands read the administrator flag just written.
        ConfigurationCache.InvalidateCache();
    }

    void Administrator(bool admin)
    {
        // Finds the Users row for the Windows account running the tests, adding one named after it
        // when the sample has none; SetAttributeValue stores the bool as the text "true" or
        // "false".
        XElement user = m_db.Store.Find("Users", "name", Environment.UserName) ?? m_db.Store.AddRow("Users", new XElement("User", new XAttribute("name", Environment.UserName)));
        user.SetAttributeValue("administrator", admin);
    }

    T Create<T>() where T : ICommand, new()
    {
        // Commands are built with new and then OnCreate with the application, and only after that
        // are Enabled and OnClick called.
        T command = new T();
        command.OnCreate(m_app);
        return command;
    }

    /// <summary>
    /// Receives the toolbar's GetItemInfo output; only ID is kept, and the Group and SubType
    /// setters drop their values.
    /// </summary>
    class ItemDef : IItemDef
    {
        public string ID { get; set; }
        public bool Group { set { } }
        public int SubType { set { } }
    }

    /// <summary>
    /// Walks every descendant control depth-first, parent before its children, so controls nested
    /// in panels or group boxes are found too.
    /// </summary>
    static IEnumerable<Control> All(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(All(x)));
    /// <summary>
    /// Single throws unless exactly one button carries this text, so a dialog laid out otherwise
    /// fails the test.
    /// </summary>
    static Button Button(Form f, string text) => All(f).OfType<Button>().Single(b => b.Text == text);
    /// <summary>
    /// Reads a message box's text from the box form's non-public instance field msgbox_text; if the
    /// form has no such field, GetField gives null and the call throws.
    /// </summary>
    static string Message(Form box) => (string)box.GetType().GetField("msgbox_text", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(box);
    /// <summary>
    /// Answers a dialog holding exactly one list box by selecting the given indexes and returning
    /// OK; Choose(0, 1) keeps both items selected only on a list that allows multiple selection,
    /// since a single-selection list replaces its selection.
    /// </summary>
    static Func<Form, DialogResult> Choose(params int[] items) => f =>
    {
        ListBox list = All(f).OfType<ListBox>().Single();
        foreach (int i in items) list.SetSelected(i, true);
        return DialogResult.OK;
    };

    /// <summary>Clicks the enabled command; the dialogs it shows are answered in turn (None: the dialog closes itself).</summary>
    static void Click(ICommand command, params Func<Form, DialogResult>[] answers)
    {
        // Fails before the click when the command is disabled, so these tests never run a disabled
        // command.
        Assert.True(command.Enabled);
        var queue = new Queue<Func<Form, DialogResult>>(answers);
        var shown = new HashSet<Form>();
        EventHandler idle = null;
        // Runs whenever a modal dialog's message loop goes idle and picks the visible modal form
        // opened last that has not been answered yet, so a dialog is never answered twice. With no
        // such form, or no answers left, it does nothing and waits for the next idle.
        idle = (s, e) =>
        {
            Form f = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal && !shown.Contains(x));
            if (f == null || queue.Count == 0) return;
            shown.Add(f);
            DialogResult result = queue.Dequeue()(f);
            // None leaves DialogResult unset, for answers that close the form themselves, such as
            // by pressing its OK button; any other value closes the modal form with that result.
            if (result != DialogResult.None) f.DialogResult = result;
        };
        // The handler is attached only for this click and detached in finally, so leftover answers
        // never reach a later click's dialogs.
        Application.Idle += idle;
        try { command.OnClick(); }
        finally { Application.Idle -= idle; }
        // Every answer must have been used: a dialog that the command did not show leaves its
        // answer queued and fails here.
        Assert.Empty(queue);
    }

    [Fact]
    public void ToolbarListsItsItemsAndCommandsAreEnabledOnlyWhileTheExtensionIsOnAndNoJobIsOpen()
    {
        IToolBarDef toolbar = new JTXConfigToolbar();
        // Reads each item's ID through GetItemInfo into a fresh ItemDef; items 0, 1 and 3 are
        // compared as GUIDs with the command classes' GUIDs, and the other four items are only
        // counted.
        string[] ids = Enumerable.Range(0, toolbar.ItemCount).Select(i => { var d = new ItemDef(); toolbar.GetItemInfo(i, d); return d.ID; }).ToArray();
        Assert.Equal("JTX Administration", toolbar.Caption);
        Assert.Equal(7, ids.Length);
        Assert.Equal(new[] { typeof(AddDataConfig), typeof(LoadJobTypeMxd), typeof(LinkMapsCmd) }.Select(t => t.GUID), new[] { ids[0], ids[1], ids[3] }.Select(id => new Guid(id)));

        // All six commands start enabled with the extension on and no job. Giving the extension
        // job 1 disables them all, and after the job is cleared, turning the extension off
        // disables them again.
        ICommand[] commands = { Create<AddDataConfig>(), Create<LoadJobTypeMxd>(), Create<LinkMapsCmd>(), Create<LoadAOIBaseMap>(), Create<StoreAOIBaseMap>(), Create<StoreTAWorkflowCmd>() };
        Assert.All(commands, c => Assert.True(c.Enabled));
        m_ext.Job = m_db.JobManager.GetJob(1);
        Assert.All(commands, c => Assert.False(c.Enabled));
        m_ext.Job = null;
        m_ext.State = esriExtensionState.esriESDisabled;
        Assert.All(commands, c => Assert.False(c.Enabled));
    }

    [Fact]
    public void LoadJobTypeMxdOpensTheChosenJobTypesMapDocument()
    {
        // Choose(0) picks the first job type in the list; its template opens from CityBase.mxd
        // beside the test assembly.
        Click(Create<LoadJobTypeMxd>(), Choose(0));
        Assert.Equal(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CityBase.mxd"), ((MxDocumentClass)Doc).Path);
        Assert.Equal("CityBase.mxd - ArcMap", m_app.Caption);
    }

    [Fact]
    public void LoadJobTypeMxdCopiesALinkedMapIntoTheJobsFolderSwapsALayoutOnlyMapAndRefusesNonAdministrators()
    {
        // A fresh temporary folder becomes map 1's linked directory, and a jobs folder inside it
        // becomes the JobsPath for this click.
        string linked = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName;
        string jobs = Directory.CreateDirectory(Path.Combine(linked, "jobs")).FullName;
        File.WriteAllText(Path.Combine(linked, "City Base.mxd"), "linked");
        m_db.Store.Find("JTX_MAPS", "MAP_ID", "1").SetAttributeValue("DIRECTORY", linked);
        // The machine-wide JobsPath value is set only around the click and restored in finally, or
        // deleted when there was none before; writing under HKLM needs rights to that key.
        using (RegistryKey key = Registry.LocalMachine.CreateSubKey(@"Software\ESRI\WMX\10.8"))
        {
            object old = key.GetValue("JobsPath");
            key.SetValue("JobsPath", jobs);
            try { Click(Create<LoadJobTypeMxd>(), Choose(0)); }
            finally { if (old == null) key.DeleteValue("JobsPath"); else key.SetValue("JobsPath", old); }
        }
        // The copy in the jobs folder gets _Linked added to its name, so City Base.mxd becomes
        // City Base_Linked.mxd; its content "linked" shows it came from the linked folder.
        string copy = Path.Combine(jobs, "City Base_Linked.mxd");
        Assert.Equal(copy, ((MxDocumentClass)Doc).Path);
        Assert.Equal("linked", File.ReadAllText(copy));

        IPageLayout layout = Doc.PageLayout;
        // Choosing the second job type gives a new page layout while the document keeps the copy's
        // path.
        Click(Create<LoadJobTypeMxd>(), Choose(1));
        Assert.NotSame(layout, Doc.PageLayout);
        Assert.Equal(copy, ((MxDocumentClass)Doc).Path);

        string message = null;
        // With job type 1's MAP_ID removed, choosing it shows a message box after the list, which
        // takes the second answer.
        m_db.Store.Find("JTX_JOB_TYPES", "JOB_TYPE_ID", "1").SetAttributeValue("MAP_ID", null);
        Click(Create<LoadJobTypeMxd>(), Choose(0), box => { message = Message(box); return DialogResult.OK; });
        Assert.StartsWith("There are no map document templates associated with JobTypes.", message);

        // The flag is revoked and the cache cleared so the privilege check sees the change; the
        // refusal box is then the only dialog, with no list before it.
        Administrator(false);
        ConfigurationCache.InvalidateCache();
        Click(Create<LoadJobTypeMxd>(), box => { message = Message(box); return DialogResult.OK; });
        Assert.StartsWith("You do not have the correct privileges to execute this operation.", message);
    }

    [Fact]
    public void LinkMapsLinksTheSelectedMapToTheFolderGiven()
    {
        string folder = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())).FullName;
        // Pressing Link opens a confirmation box inside PerformClick, and the next idle answers it
        // Yes with the second answer. Only after that does this answer return Cancel, which closes
        // the link dialog.
        Click(Create<LinkMapsCmd>(), f =>
        {
            All(f).OfType<ListView>().Single().Items[0].Selected = true;
            All(f).OfType<TextBox>().Single().Text = folder;
            Button(f, "Link").PerformClick();
            return DialogResult.Cancel;
        }, box => DialogResult.Yes);
        // The map's directory in the configuration and City Base.mxd copied into the folder show
        // that the link was made.
        Assert.Equal(folder, ((IJTXConfiguration3)m_db.ConfigurationManager).JTXMaps[0].Directory);
        Assert.True(File.Exists(Path.Combine(folder, "City Base.mxd")));
    }

    [Fact]
    public void LinkMapsRefusesNonAdministrators()
    {
        Administrator(false);
        string message = null;
        // Only the refusal box appears, so it takes the single answer.
        Click(Create<LinkMapsCmd>(), box => { message = Message(box); return DialogResult.OK; });
        Assert.StartsWith("You do not have the correct privileges to execute this operation.", message);
    }

    [Fact]
    public void StoreAOIBaseMapStoresTheFocusMapAsTheBaseMapOfEachChosenJobType()
    {
        // Each chosen job type's stored base map must hold this layer at index 0.
        Doc.FocusMap.AddLayer(new FeatureLayerClass { Name = "Parcels" });
        string message = null;
        // Choose(0, 1) selects the first two job types in one list; the confirmation box comes
        // next and its text is captured.
        Click(Create<StoreAOIBaseMap>(), Choose(0, 1), box => { message = Message(box); return DialogResult.OK; });
        Assert.Equal("The AOI base map file has been stored", message);
        Assert.All(new[] { JobTypes[0], JobTypes[1] }, t => Assert.Equal("Parcels", t.AOIBaseMap.get_Layer(0).Name));
    }

    [Fact]
    public void LoadAOIBaseMapShowsTheJobTypesBaseMapInANewMapFrameOrWarnsWhenThereIsNone()
    {
        // Job type 0 gets a stored base map through the edit interface and Store; job type 1 keeps
        // none, for the warning case.
        IJTXJobTypeEdit jobType = (IJTXJobTypeEdit)JobTypes[0];
        IMap baseMap = new MapClass { Name = "Parcel base" };
        baseMap.AddLayer(new FeatureLayerClass { Name = "Parcels" });
        jobType.AOIBaseMap = baseMap;
        jobType.Store();

        Click(Create<LoadAOIBaseMap>(), Choose(0));
        Assert.Equal(2, Doc.Maps.Count);
        Assert.Equal("Parcel base", Doc.FocusMap.Name);
        Assert.Equal("Parcels", Doc.FocusMap.get_Layer(0).Name);
        Assert.Equal("Parcel base", m_app.Caption);
        IGraphicsContainer layout = (IGraphicsContainer)Doc.PageLayout;
        // Reset rewinds the layout's element enumeration, so Next gives its first element, which
        // must be a frame showing the new focus map.
        layout.Reset();
        Assert.Same(Doc.FocusMap, ((IMapFrame)layout.Next()).Map);

        string message = null;
        // With no stored base map the command only warns, and the document still holds 2 maps.
        Click(Create<LoadAOIBaseMap>(), Choose(1), box => { message = Message(box); return DialogResult.OK; });
        Assert.Equal("Cannot download the backdrop map since there is no stored backdrop map this map book.", message);
        Assert.Equal(2, Doc.Maps.Count);
    }

    [Fact]
    public void AddDataConfigAddsTheDataWorkspacesFeatureClassesOnceConfirmedAndNotWhileEditing()
    {
        AddDataConfig command = Create<AddDataConfig>();
        // Answering No adds nothing; the same command instance is then clicked again and answered
        // Yes.
        Click(command, box => DialogResult.No);
        Assert.Equal(0, Doc.FocusMap.LayerCount);

        Click(command, box => DialogResult.Yes);
        string[] layers = Enumerable.Range(0, Doc.FocusMap.LayerCount).Select(i => Doc.FocusMap.get_Layer(i).Name).ToArray();
        Assert.Contains("Parcels", layers);
        Assert.Contains("Hydrants", layers);

        // Starting an edit session on the data workspace turns the command off.
        m_editor.StartEditing(m_db.GetDataWorkspace("data1", ""));
        Assert.False(command.Enabled);
    }

    [Fact]
    public void StoreTAWorkflowStoresTheCurrentWorkflowIntoTheCheckedRecordsOnlyFromAFileOrForADesigner()
    {
        // A temporary install folder with a bin subfolder; the test assembly is copied there under
        // the task assistant window DLL's name, so the dialog's reflection finds
        // TaskAssistantDockWinHelper, declared at the end of this file.
        string install = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString(), "bin")).Parent.FullName;
        File.Copy(typeof(AdminToolbarTests).Assembly.Location, Path.Combine(install, "bin", "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.DockableWindow.dll"));
        string workflow = Path.Combine(install, "Roads.xml");
        AppDomain.CurrentDomain.SetData("P035.Workflow", "<Workflow name=\"Roads\"/>");
        // Sets TAMInstanceManager's static m_isDesigner to null, so a value left by an earlier
        // test is not kept.
        typeof(TAMInstanceManager).GetField("m_isDesigner", BindingFlags.NonPublic | BindingFlags.Static).SetValue(null, null);
        string message = null;
        // Ticks the first workflow in the list and presses OK; the answer returns None because the
        // OK button closes the dialog itself.
        Func<Form, DialogResult> storeIntoParcelEditing = f =>
        {
            ((CheckedListBox)All(f).Single(c => c.Name == "clbTAWorkflowList")).SetItemChecked(0, true);
            Button(f, "OK").PerformClick();
            return DialogResult.None;
        };
        // The whole key is deleted in finally, so any values it held before the test are lost as
        // well.
        RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\ESRI\TaskAssistantManager\10.8");
        try
        {
            key.SetValue("InstallDir", install);
            key.SetValue("ProductType", "1");
            // With an empty current file the store refuses with the designer-mode message, and the
            // Parcel editing row keeps its original workflow.
            AppDomain.CurrentDomain.SetData("P035.CurrentFile", "");
            Click(Create<StoreTAWorkflowCmd>(), storeIntoParcelEditing, box => { message = Message(box); return DialogResult.OK; });
            Assert.Equal("To save an ArcGIS Task Assistant workflow, you must be in designer mode.", message);
            Assert.Equal("<Workflow name=\"Parcel editing\"/>", (string)m_db.Store.Find("JTX_TA_WORKFLOWS", "ALIAS", "Parcel editing").Attribute("WORKFLOW"));

            // With a current file the store succeeds: the helper writes P035.Workflow to that
            // file, and the row then holds that workflow.
            AppDomain.CurrentDomain.SetData("P035.CurrentFile", workflow);
            Click(Create<StoreTAWorkflowCmd>(), storeIntoParcelEditing, box => { message = Message(box); return DialogResult.OK; });
        }
        finally
        {
            Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\ESRI\TaskAssistantManager\10.8");
        }
        Assert.Equal("The current ArcGIS Task Assistant workflow was successfully stored.", message);
        Assert.Equal("<Workflow name=\"Roads\"/>", (string)m_db.Store.Find("JTX_TA_WORKFLOWS", "ALIAS", "Parcel editing").Attribute("WORKFLOW"));
        Assert.True(File.Exists(workflow));
    }
}

namespace Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS
{
    /// <summary>
    /// These interfaces carry only the members that the helper below implements.
    /// </summary>
    public interface ITaskAssistantHelper { bool IsTAInitialized { get; } }
    public interface ITaskAssistantControl { string CurrentWorkflowFile { get; } void SaveWorkflow(string fileName); }
}

namespace Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap
{
    /// <summary>
    /// Stands in for the task assistant's window helper, which the store dialog loads by reflection from the task
    /// assistant's folder: its current workflow file (AppDomain data P035.CurrentFile) and workflow (P035.Workflow).
    /// </summary>
    public class TaskAssistantDockWinHelper : ArcGIS.ITaskAssistantHelper, ArcGIS.ITaskAssistantControl
    {
        /// <summary>
        /// The application argument is ignored.
        /// </summary>
        public TaskAssistantDockWinHelper(ESRI.ArcGIS.Framework.IApplication application) { }
        public bool IsTAInitialized => true;
        /// <summary>
        /// Gives null when P035.CurrentFile was never set in this domain.
        /// </summary>
        public string CurrentWorkflowFile => (string)AppDomain.CurrentDomain.GetData("P035.CurrentFile");
        public void SaveWorkflow(string fileName) { File.WriteAllText(fileName, (string)AppDomain.CurrentDomain.GetData("P035.Workflow")); }
    }
}
