/*
 * Tests the geodatabase history tools against the sample database read from SampleDatabase.xml,
 * hosted in an ArcMap application object that has the editor and JTX extensions. The constructor
 * puts the Parcels and Hydrants layers in the focus map and gives the display a device frame, so
 * map points can be turned into pixel clicks. The tests drive four things: the History Inspector
 * form and tool, the History Loader dialog and its command, the transaction-layer property page,
 * and the helper that builds changes from archived sessions. Private members are reached by
 * reflection where the forms expose no public way in, and modal dialogs are answered by a polling
 * timer.
 */
using System;
using System.Collections.Generic;
using System.Data;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Editor;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTX.GDBHistoryTransactionTools;
using ESRI.ArcGIS.JTX.GDBHistoryTransactionTools.Forms;
using Xunit;

/// <summary>
/// The history tools in the host stand-in, on the sample database: sessions of job 1 (2026-01-05 09:00, alice:
/// Lot 1 split into Lots 1 and 3) and job 2 (2026-01-12 14:30, bob: Lot 2 deleted, Lot 4 use changed, hydrant 1
/// moved, hydrant 2 added).
/// </summary>
[Collection("WinForms")]
public class GDBHistoryTests
{
    /// <summary>
    /// Archive times of the two sample sessions. They are the dates changes are read for, and S2
    /// also keys a session handed in by a test.
    /// </summary>
    static readonly DateTime S1 = new DateTime(2026, 1, 5, 9, 0, 0), S2 = new DateTime(2026, 1, 12, 14, 30, 0);
    /// <summary>
    /// xUnit makes a new class instance per test, so each test reads a fresh database from the XML
    /// file.
    /// </summary>
    readonly JTXDatabase m_db = new JTXDatabase("Sample", new JTXDataStore(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")));
    readonly MxApplicationClass m_app = new MxApplicationClass();
    readonly EditorClass m_editor = new EditorClass();
    /// <summary>
    /// Opens the data1 workspace anew each time it is read.
    /// </summary>
    IFeatureWorkspace Data => (IFeatureWorkspace)m_db.GetDataWorkspace("data1", "");
    MapClass Map => (MapClass)((IMxDocument)m_app.Document).FocusMap;

    public GDBHistoryTests()
    {
        foreach (string name in new[] { "Parcels", "Hydrants" })
            Map.AddLayer(new FeatureLayerClass { Name = name, FeatureClass = Data.OpenFeatureClass(name) });
        // A 500 by 500 pixel device frame gives FromMapPoint a screen area to convert map points
        // into.
        Map.ScreenDisplay.DisplayTransformation.DeviceFrame = new tagRECT { right = 500, bottom = 500 };
        // The editor and a JTX extension holding m_db are registered with the application, where
        // the tools can reach them.
        m_app.Extensions.Add(m_editor);
        m_app.Extensions.Add(new JTXExtensionClass { Database = m_db });
    }

    /// <summary>
    /// Creates the inspector window, hooks it to the application through OnCreate, and shows it on
    /// a form so its controls exist.
    /// </summary>
    HistoryInspectorForm Inspector()
    {
        var inspector = new HistoryInspectorForm();
        ((IDockableWindowDef)inspector).OnCreate(m_app);
        new Form { Controls = { inspector } }.Show();
        return inspector;
    }

    /// <summary>The History Inspector tool clicks the map at a map point.</summary>
    void Click(double x, double y)
    {
        var tool = new HistoryInspectorTool();
        tool.OnCreate(m_app);
        // Turns the map point into pixels through the display transformation, then sends a
        // left-button press at those pixels.
        Map.ScreenDisplay.DisplayTransformation.FromMapPoint(new PointClass { X = x, Y = y }, out int px, out int py);
        tool.OnMouseDown(1, 0, px, py);
    }

    /// <summary>
    /// Searches the whole control tree under c by name; it throws when no control matches.
    /// </summary>
    static T Find<T>(Control c, string name) where T : Control => (T)c.Controls.Find(name, true)[0];
    /// <summary>
    /// Each grid row becomes its cell values joined by a bar; the asserts read these as field,
    /// before value and after value.
    /// </summary>
    static string[] Grid(Control inspector) =>
        ((DataTable)Find<DataGrid>(inspector, "dataGrid1").DataSource).Rows.Cast<DataRow>().Select(r => string.Join("|", r.ItemArray)).ToArray();
    /// <summary>
    /// Calls a private instance method by name through reflection.
    /// </summary>
    static object Call(object o, string method, params object[] args) =>
        o.GetType().GetMethod(method, BindingFlags.NonPublic | BindingFlags.Instance).Invoke(o, args);

    /// <summary>Lets the test act on the next modal dialog, then closes it with OK.</summary>
    static void Answer(Action<Form> act = null)
    {
        // The dialog is shown only after Answer returns and then blocks the test, so a timer polls
        // every 100 ms for a modal form. Once it finds one, the timer stops, the action runs, and
        // setting DialogResult closes the form.
        var timer = new Timer { Interval = 100 };
        timer.Tick += (s, e) =>
        {
            Form box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal);
            if (box == null) return;
            timer.Stop();
            act?.Invoke(box);
            box.DialogResult = DialogResult.OK;
        };
        timer.Start();
    }

    HistoryLoader Loader(Action<HistoryLoader> filter)
    {
        // The layer name is typed in before filtering because the loader keeps OK disabled without
        // one, as the last test shows.
        var loader = new HistoryLoader { Database = m_db, Map = Map };
        Find<TextBox>(loader, "txtLayerName").Text = "History";
        filter(loader);
        return loader;
    }

    /// <summary>
    /// Counts a transaction layer's graphic elements by walking its graphics container from Reset
    /// until Next returns null.
    /// </summary>
    static int Elements(ILayer layer)
    {
        var elements = (IGraphicsContainer)((ITransactionLayer)layer).GraphicsLayer;
        int n = 0;
        for (elements.Reset(); elements.Next() != null; n++) { }
        return n;
    }

    List<IJTXChange> Changes(string featureClass, Dictionary<DateTime, JobSessionRecord> sessions, out List<JobSessionRecord> records)
    {
        // With sessions null, the helper looks the sessions up itself and returns them in records;
        // a dictionary limits it to the sessions given.
        IJTXChangeSet set = GDBHistoryTransactionHelper.GetChangesFromDates(m_db, "", Data.OpenFeatureClass(featureClass), new List<DateTime> { S1, S2 }, sessions, out records);
        return Enumerable.Range(0, set.Count).Select(i => set[i]).ToList();
    }

    [Fact]
    public void ClickOnAFeatureListsItsChangesAndShowsTheValuesBeforeAndAfter()
    {
        HistoryInspectorForm inspector = Inspector();
        // A map point inside Lot 4, whose only change is the use-code update of job 2.
        Click(30, 65);
        Assert.Equal(@"Parcels\4\" + S2 + " - Job 2", Find<TreeView>(inspector, "treeView1").SelectedNode.FullPath);
        Assert.Equal(new[] { "USE_CODE|Residential|Commercial" }, Grid(inspector));
        Assert.Equal("bob", Find<Label>(inspector, "lblLoggedByValue").Text);
        Assert.Equal("Modify", Find<Label>(inspector, "lblTransTypeValue").Text);
    }

    [Fact]
    public void WithBeforeUntickedAnUpdatedFeatureShowsItsAfterShapeOnly()
    {
        HistoryInspectorForm inspector = Inspector();
        // With the before shape and highlighting both off, only the after shape is collected.
        Find<CheckBox>(inspector, "chkShowBeforeGeometry").Checked = false;
        Find<CheckBox>(inspector, "chkHighlight").Checked = false;
        using (var timer = new Timer { Interval = 100, Enabled = true })
        {
            // Closes any modal box the click raises.
            timer.Tick += (s, e) => Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal)?.Close();
            Click(30, 65);
        }
        // m_geomCol is the inspector's private collection of shapes to draw, and it holds a single
        // geometry.
        Assert.Equal(1, ((IGeometryCollection)typeof(HistoryInspectorForm).GetField("m_geomCol", BindingFlags.NonPublic | BindingFlags.Instance).GetValue(inspector)).GeometryCount);
    }

    [Fact]
    public void ChangesLoadedForAJobAreListedByTransaction()
    {
        HistoryLoader loader = Loader(l =>
        {
            Find<CheckBox>(l, "chkJob").Checked = true;
            Find<TextBox>(l, "txtJobID").Text = "2";
        });
        // LoadChanges returns true here; with no matching session it returns false, as job 3 shows
        // in the filter test.
        Assert.True(HistoryLoaderCommand.LoadChanges(m_db, Map, loader));
        HistoryInspectorForm inspector = Inspector();
        Click(75, 25);
        // On the default layer choice the click finds nothing at this point, where Lot 2 was
        // deleted.
        Assert.Empty(Find<TreeView>(inspector, "treeView1").Nodes);
        // Choosing the loaded history layer makes the same click list the delete of Lot 2.
        Find<ComboBox>(inspector, "cboLayerSelection").SelectedItem = "Transaction History";
        Assert.Equal(@"Parcels\2\" + S2 + " - Job 2", Find<TreeView>(inspector, "treeView1").SelectedNode.FullPath);
        Assert.Contains("NAME|Lot 2|<Deleted>", Grid(inspector));
        Assert.Equal("Delete", Find<Label>(inspector, "lblTransTypeValue").Text);
    }

    [Fact]
    public void ApplyingTheBeforeValuesOfAChangeWritesThemIntoTheEditedFeature()
    {
        // Writing values back needs an edit session open on the data workspace.
        m_editor.StartEditing((IWorkspace)Data);
        HistoryInspectorForm inspector = Inspector();
        Click(30, 65);
        // The menu handler reads the private m_clickedNode, so the test sets it to the node the
        // click selected.
        typeof(HistoryInspectorForm).GetField("m_clickedNode", BindingFlags.NonPublic | BindingFlags.Instance)
            .SetValue(inspector, Find<TreeView>(inspector, "treeView1").SelectedNode);
        // Queues an OK for the dialog the apply raises.
        Answer();
        Call(inspector, "mnuItemApplyVals_Click", null, EventArgs.Empty);
        IFeature lot4 = Data.OpenFeatureClass("Parcels").Search(new QueryFilterClass { WhereClause = "OBJECTID = 4" }, false).NextFeature();
        // USE_CODE is back at its before value, which is stored as 1.
        Assert.Equal(1, lot4.get_Value(lot4.Fields.FindField("USE_CODE")));
    }

    [Fact]
    public void ApplyingTheBeforeValuesOfADeleteCreatesTheFeatureAgain()
    {
        m_editor.StartEditing((IWorkspace)Data);
        HistoryInspectorForm inspector = Inspector();
        // Among the Parcels changes, the single delete is that of Lot 2 by job 2.
        IJTXChange delete = Changes("Parcels", null, out _).Single(c => c.ChangeType == jtxTransactionType.jtxTransactionDelete);
        typeof(HistoryInspectorForm).GetField("m_clickedNode", BindingFlags.NonPublic | BindingFlags.Instance).SetValue(inspector, new TreeNode { Tag = delete });
        Answer();
        // Applying the before values of a delete inserts the feature anew.
        Call(inspector, "ApplyChanges", true);
        IFeature lot2 = Data.OpenFeatureClass("Parcels").Search(new QueryFilterClass { WhereClause = "NAME = 'Lot 2'" }, false).NextFeature();
        // The recreated Lot 2 takes a new object ID, 5, rather than its old ID 2.
        Assert.Equal(5, lot2.OID);
        // IRelationalOperator.Equals compares the shapes spatially against the archived before
        // shape.
        Assert.True(((IRelationalOperator)lot2.Shape).Equals(delete.BeforeFeature.Shape));
    }

    /// <summary>
    /// A minimal ISet over a list, used to hand objects to the property page. Next walks the list
    /// with its own cursor, which Reset rewinds.
    /// </summary>
    class Selection : List<object>, ISet
    {
        int m_next;
        public new void Remove(object o) => base.Remove(o);
        public void RemoveAll() => Clear();
        public bool Find(object o) => Contains(o);
        public object Next() => m_next < Count ? this[m_next++] : null;
        public void Reset() => m_next = 0;
    }

    [Fact]
    public void PropertyPageShowsTheLayerSymbolsAndAppliesTheChosenOne()
    {
        var layer = new TransactionLayer("Adds", Map, new RgbColorClass { Green = 200 });
        var page = new TransactionLayerPropertyPage();
        IComPropertyPage sheetPage = page;
        var objects = new Selection { layer, Map };
        // The page applies when a transaction layer is among the objects, and not to a map alone.
        Assert.True(sheetPage.Applies(objects));
        Assert.False(sheetPage.Applies(new Selection { Map }));
        sheetPage.SetObjects(objects);
        new Form { Controls = { page } }.Show();
        sheetPage.Show();
        // Queues the answer for the symbol dialog the button opens: it picks Red, then closes with
        // OK.
        Answer(selector => Find<ComboBox>(selector, "cboColor").SelectedItem = "Red");
        Find<Button>(page, "cmdChooseFillSymbol").PerformClick();
        Assert.True(sheetPage.IsPageDirty);
        sheetPage.Apply();
        // Apply writes the red fill to the layer, while the line symbol keeps the green the layer
        // was created with.
        Assert.Equal(255, ((IRgbColor)layer.FillSymbol.Color).Red);
        Assert.Equal(200, ((IRgbColor)layer.LineSymbol.Color).Green);
        Assert.False(sheetPage.IsPageDirty);
    }

    [Fact]
    public void HelperBuildsTheChangesOfTheSessionsFromTheArchive()
    {
        List<IJTXChange> changes = Changes("Parcels", null, out List<JobSessionRecord> sessions);
        // Changes come in GFID order, and each update gives two entries: Update for the before
        // state and UpdateNew for the after state.
        Assert.Equal(new[]
        {
            (jtxTransactionType.jtxTransactionUpdate, "1", 1, S1), (jtxTransactionType.jtxTransactionTypeUpdateNew, "1", 1, S1),
            (jtxTransactionType.jtxTransactionDelete, "2", 2, S2),
            (jtxTransactionType.jtxTransactionInsert, "3", 1, S1),
            (jtxTransactionType.jtxTransactionUpdate, "4", 2, S2), (jtxTransactionType.jtxTransactionTypeUpdateNew, "4", 2, S2),
        }, changes.Select(c => (c.ChangeType, (c.AfterFeature ?? c.BeforeFeature).GFID, c.JobID, c.ChangeTime)));
        Assert.Equal(new[] { "alice", "bob" }, sessions.Select(s => s.LoggedBy).OrderBy(u => u));
        // Each change records the data workspace it was read from.
        Assert.Equal("data1", changes[0].DatabaseID);
    }

    [Fact]
    public void DateLiteralsFollowTheDatabaseType()
    {
        string Date(esriConnectionDBMS dbms) => GDBHistoryTransactionHelper.GenerateDate(dbms, S1);
        // SQL Server and PostgreSQL take the quoted text as it is, Oracle and DB2 wrap it in a
        // conversion function, and an unknown DBMS yields an empty string.
        Assert.Equal("'2026-01-05 09:00:00'", Date(esriConnectionDBMS.esriDBMS_SQLServer));
        Assert.Equal("'2026-01-05 09:00:00'", Date(esriConnectionDBMS.esriDBMS_PostgreSQL));
        Assert.Equal("TO_DATE('2026-01-05 09:00:00', 'YYYY-MM-DD HH24:MI:SS')", Date(esriConnectionDBMS.esriDBMS_Oracle));
        Assert.Equal("date('2026-01-05 09:00:00')", Date(esriConnectionDBMS.esriDBMS_DB2));
        Assert.Equal("", Date(esriConnectionDBMS.esriDBMS_Unknown));
    }

    [Fact]
    public void OnlyTheSessionsTheCallerHandsInMakeChanges()
    {
        var session = new JobSessionRecord { JobID = 2, ArchiveTime = S2, LoggedBy = "bob", DatabaseID = "data1" };
        List<IJTXChange> changes = Changes("Parcels", new Dictionary<DateTime, JobSessionRecord> { { S2, session } }, out List<JobSessionRecord> records);
        // Only the session handed in is read: the delete of GFID 2 and both rows of the update to
        // GFID 4.
        Assert.Equal(new[] { "2", "4", "4" }, changes.Select(c => (c.AfterFeature ?? c.BeforeFeature).GFID));
        // The record list returns the very session object passed in.
        Assert.Same(session, records.Single());
    }

    [Fact]
    public void AClassThatIsNotArchivedHasNoChanges()
    {
        // Parcels_H has no archive, so this overload, called without sessions, returns no changes
        // and null records.
        IJTXChangeSet changes = GDBHistoryTransactionHelper.GetChangesFromDates(m_db, "", Data.OpenFeatureClass("Parcels_H"), new List<DateTime> { S1 }, out List<JobSessionRecord> records);
        Assert.Equal(0, changes.Count);
        Assert.Null(records);
    }

    [Fact]
    public void LoaderFiltersTheSessionsByJobNameUserAndDates()
    {
        Assert.True(HistoryLoaderCommand.LoadChanges(m_db, Map, Loader(l =>
        {
            Find<CheckBox>(l, "chkJob").Checked = true;
            Find<RadioButton>(l, "rbJobName").Checked = true;
            Find<TextBox>(l, "txtJobName").Text = "parcel split";
        })));
        // Each load puts a group layer first in the map. Its three sublayers hold inserts, updates
        // and deletes, so job 1 gives one insert, one update and no delete.
        var group = (ICompositeLayer)Map.get_Layer(0);
        Assert.Equal(new[] { 1, 1, 0 }, Enumerable.Range(0, 3).Select(i => Elements(group.get_Layer(i))));

        Assert.True(HistoryLoaderCommand.LoadChanges(m_db, Map, Loader(l =>
        {
            Find<CheckBox>(l, "chkLoggedBy").Checked = true;
            ComboBox users = Find<ComboBox>(l, "cboLoggedBy");
            // The user list shows display names; picking job 2's user gives one insert, two
            // updates and one delete.
            users.SelectedItem = users.Items.Cast<object>().Single(u => u.ToString() == "Bob Stone");
        })));
        group = (ICompositeLayer)Map.get_Layer(0);
        Assert.Equal(new[] { 1, 2, 1 }, Enumerable.Range(0, 3).Select(i => Elements(group.get_Layer(i))));

        Assert.True(HistoryLoaderCommand.LoadChanges(m_db, Map, Loader(l =>
        {
            Find<CheckBox>(l, "chkDateRange").Checked = true;
            // Setting both ends of the range to the second session's day selects only that
            // session.
            Find<DateTimePicker>(l, "dtpFrom").Value = Find<DateTimePicker>(l, "dtpTo").Value = S2.Date;
        })));
        group = (ICompositeLayer)Map.get_Layer(0);
        Assert.Equal(new[] { 1, 2, 1 }, Enumerable.Range(0, 3).Select(i => Elements(group.get_Layer(i))));

        // No session belongs to job 3, so nothing loads and LoadChanges returns false.
        Assert.False(HistoryLoaderCommand.LoadChanges(m_db, Map, Loader(l =>
        {
            Find<CheckBox>(l, "chkJob").Checked = true;
            Find<TextBox>(l, "txtJobID").Text = "3";
        })));
    }

    [Fact]
    public void ALayerTickedInsideAnUntickedGroupIsTheOneLoaded()
    {
        // A group holding a second Parcels layer gives the loader's layer tree a group node.
        var group = new GroupLayerClass { Name = "Base" };
        group.Add(new FeatureLayerClass { Name = "Parcels", FeatureClass = Data.OpenFeatureClass("Parcels") });
        Map.AddLayer(group);
        HistoryLoader loader = Loader(l =>
        {
            Find<CheckBox>(l, "chkJob").Checked = true;
            Find<TextBox>(l, "txtJobID").Text = "2";
            Find<RadioButton>(l, "rbSelectedLayers").Checked = true;
        });
        Button ok = Find<Button>(loader, "cmdOK");
        TreeNode groupNode = Find<TreeView>(loader, "trvLayers").Nodes.Cast<TreeNode>().Single(n => n.Text == "Base");
        groupNode.Checked = true;
        // Ticking only the group leaves OK disabled, while ticking the layer inside it enables OK.
        Assert.False(ok.Enabled);
        groupNode.Checked = false;
        groupNode.Nodes[0].Checked = true;
        Assert.True(ok.Enabled);
        Assert.True(HistoryLoaderCommand.LoadChanges(m_db, Map, loader));
        var history = (ICompositeLayer)Map.get_Layer(0);
        // Only Parcels changes of job 2 load: no insert, one update and one delete.
        Assert.Equal(new[] { 0, 1, 1 }, Enumerable.Range(0, 3).Select(i => Elements(history.get_Layer(i))));
    }

    [Fact]
    public void LoaderAcceptsOnlyANamedLayerWithAFilterAndAPositiveJobID()
    {
        HistoryLoader loader = new HistoryLoader { Database = m_db, Map = Map };
        Button ok = Find<Button>(loader, "cmdOK");
        Find<CheckBox>(loader, "chkJob").Checked = true;
        Find<TextBox>(loader, "txtJobID").Text = "2";
        // OK stays disabled until a layer name is given, and a job ID of 0 disables it again.
        Assert.False(ok.Enabled);
        Find<TextBox>(loader, "txtLayerName").Text = "History";
        Assert.True(ok.Enabled);
        Find<TextBox>(loader, "txtJobID").Text = "0";
        Assert.False(ok.Enabled);
    }
}
