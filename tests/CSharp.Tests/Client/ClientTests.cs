/*
 * Drives the desktop client's main window end to end on temporary copies of an XML sample
 * database. The copies are reached through connection files in a temporary folder that the
 * registry points to. The constructor builds those copies and redirects registry values and the
 * user's saved UI configuration, registering an undo for each in m_restore, which Dispose runs
 * before deleting the folder. Open repeats what Initialize does after its licence check, setting
 * the private application field by reflection and attaching the view control, so most tests never
 * touch licensing. Reflection helpers read private controls to check the status bar, splitter,
 * toolbars and views. OnModal answers message boxes and dialogs from a timer while the test's own
 * call is blocked in them.
 */
using System;
using System.Collections.Generic;
using System.Drawing;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Resources;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Properties;
using Infragistics.Win.UltraWinExplorerBar;
using Infragistics.Win.UltraWinStatusBar;
using Infragistics.Win.UltraWinToolbars;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// The desktop client (037) with its application core (014): MainForm, JTXApplication and JTXMainControl joined as
/// MainForm.Initialize joins them behind its licence check, with the UI configuration jtxuiconfig.xml of the program's
/// folder, on copies of the sample database whose administrator root is the user running the tests (P037, Second),
/// and on one whose users do not include that user (Other).
/// </summary>
[Collection("WinForms")]
public class ClientTests : IDisposable
{
    const BindingFlags F = BindingFlags.NonPublic | BindingFlags.Instance;
    /// <summary>
    /// A folder unique to each test instance, so no two instances share connection or data files.
    /// </summary>
    readonly string m_dir = Path.Combine(Path.GetTempPath(), "P037_" + Guid.NewGuid().ToString("N"));
    /// <summary>
    /// Undo actions added by Set and the constructor; Dispose runs them in the order they were
    /// added.
    /// </summary>
    readonly List<Action> m_restore = new List<Action>();

    public ClientTests()
    {
        Directory.CreateDirectory(m_dir);
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml"));
        // Only the quoted user name root is replaced, so it becomes the user running the tests and
        // that user is the administrator the client finds; other text containing root is left
        // alone.
        data = data.Replace("\"root\"", "\"" + Environment.UserName + "\"");
        File.WriteAllText(Path.Combine(m_dir, "P037.xml"), data);
        // Second differs only in the administrator's display name, which the status bar must show
        // after a change of database.
        File.WriteAllText(Path.Combine(m_dir, "Second.xml"), data.Replace("Workflow Administrator", "Second Administrator"));
        // Other replaces the running user with an unknown name, so opening it finds the user not
        // registered.
        File.WriteAllText(Path.Combine(m_dir, "Other.xml"), data.Replace("\"" + Environment.UserName + "\"", "\"nobody\""));
        foreach (string alias in new[] { "P037", "Second", "Other" })
            File.WriteAllText(Path.Combine(m_dir, alias + ".jtc"), "<JTXConnection dataFile=\"" + alias + ".xml\"/>");
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        // A null value removes it; with ShowViewPanel absent the view list shows, as the second
        // test checks.
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", null);
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ShowViewPanel", null);
        // The per-user default alias, which is used when Open is given an empty alias.
        Set(Registry.CurrentUser, "Environment", "DEFAULT_JTX_DB", "P037");
        // The Jobs view keeps its docked panels in the user's copy of the UI configuration when the client shuts down;
        // the tests start without one.
        string copy = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER, "jtxuiconfig.xml");
        byte[] kept = File.Exists(copy) ? File.ReadAllBytes(copy) : null;
        File.Delete(copy);
        m_restore.Add(() => { if (kept != null) File.WriteAllBytes(copy, kept); else File.Delete(copy); });
        // Cached configuration from an earlier test would otherwise outlive the changed registry
        // values and files.
        ConfigurationCache.InvalidateCache();
    }

    public void Dispose()
    {
        m_restore.ForEach(a => a());
        ConfigurationCache.InvalidateCache();
        // Placement written by the placement test is reset, so later tests start from the default
        // settings.
        Settings.Default.Reset();
        Directory.Delete(m_dir, true);
    }

    /// <summary>
    /// Sets (or, for null, removes) a registry value for this test; Dispose puts the old one back. Mono's registry
    /// writes its file some seconds later and reads it again once none of its keys is open: each change is flushed at
    /// once and the key stays open until Dispose, so the test reads its own values.
    /// </summary>
    void Set(RegistryKey root, string path, string name, object value)
    {
        RegistryKey key = root.CreateSubKey(path);
        object old = key.GetValue(name);
        Put(key, name, value);
        // The restore reopens the key to write the old value back, then closes the key that has
        // stayed open since the change.
        m_restore.Add(() => { using (RegistryKey k = root.CreateSubKey(path)) Put(k, name, old); key.Close(); });
    }

    static void Put(RegistryKey key, string name, object value)
    {
        if (value == null) key.DeleteValue(name, false); else key.SetValue(name, value);
        key.Flush();
    }

    /// <summary>
    /// Reads a private instance field; a wrong field name makes GetField return null and the call
    /// throw.
    /// </summary>
    static object Get(object o, string field) => o.GetType().GetField(field, F).GetValue(o);
    static JTXMainControl Control(MainForm form) => (JTXMainControl)Get(form, "m_jtxViewControl");
    static IJTXApplication App(MainForm form) => (IJTXApplication)Get(form, "m_ipApplication");
    /// <summary>
    /// Panel 0 holds the user's display name and panel 1 the database alias, e.g. Workflow
    /// Administrator and P037 right after Open.
    /// </summary>
    static string[] Status(MainForm form) => Enumerable.Range(0, 2).Select(i => ((UltraStatusBar)Get(Control(form), "m_statusBar")).Panels[i].Text).ToArray();
    /// <summary>
    /// Reads a string from the UI assembly's resources, so assertions follow its localized wording.
    /// </summary>
    static string UIText(string name) => new ResourceManager("ESRI.ArcGIS.JTXUI.Properties.Resources", typeof(JTXMainControl).Assembly).GetString(name);

    /// <summary>What Initialize does once the licence is held: the application on the database, attached to the view control.</summary>
    static MainForm Open(string alias)
    {
        var form = new MainForm();
        var app = new JTXApplication(form, alias);
        form.GetType().GetField("m_ipApplication", F).SetValue(form, app);
        Control(form).Attach(app);
        return form;
    }

    /// <summary>Acts on the next modal window (a message box or a dialog) once it shows; the action closes it.</summary>
    static void OnModal(Action<Form> act)
    {
        // Polling every 100 ms works because a blocking ShowDialog or message box runs its own
        // message loop, and the timer ticks inside it.
        var timer = new Timer { Interval = 100 };
        timer.Tick += (s, e) =>
        {
            Form box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal);
            if (box == null) return;
            // The timer stops before acting, so the action runs once, for the first modal form
            // seen; a second dialog needs another OnModal.
            timer.Stop();
            act(box);
        };
        timer.Start();
    }

    /// <summary>
    /// Stands where Initialize keeps its licence object after the check, so that closing reaches its check-in; it
    /// records the calls and refuses every request.
    /// </summary>
    class RecordingLicence : IAoInitialize
    {
        public readonly List<string> Calls = new List<string>();
        /// <summary>
        /// Every request answers unavailable, so nothing is checked out, and the recorded names let
        /// a test check the order of the calls.
        /// </summary>
        esriLicenseStatus Call(string name) { Calls.Add(name); return esriLicenseStatus.esriLicenseUnavailable; }
        public esriLicenseStatus IsProductCodeAvailable(esriLicenseProductCode p) => Call("IsProductCodeAvailable");
        public esriLicenseStatus IsExtensionCodeAvailable(esriLicenseProductCode p, esriLicenseExtensionCode e) => Call("IsExtensionCodeAvailable");
        public esriLicenseStatus Initialize(esriLicenseProductCode p) => Call("Initialize");
        public esriLicenseStatus CheckOutExtension(esriLicenseExtensionCode e) => Call("CheckOutExtension");
        public esriLicenseStatus CheckInExtension(esriLicenseExtensionCode e) => Call("CheckInExtension");
        public void Shutdown() => Call("Shutdown");
        public esriLicenseProductCode InitializedProduct() => default;
        public bool IsExtensionCheckedOut(esriLicenseExtensionCode e) => false;
    }

    [Fact]
    public void WithoutTheLicenceTheClientStopsAndTheLicenceTimerClosesTheWindowWhenItStaysMissing()
    {
        // Registering a connection file needs no licence: it is copied into the connection folder and made the default.
        string jtc = Path.Combine(m_dir, "import", "Site.JTC");
        Directory.CreateDirectory(Path.GetDirectoryName(jtc));
        File.WriteAllText(jtc, "<JTXConnection dataFile=\"P037.xml\"/>");
        // The /register start shows one modal box, which is answered with OK.
        OnModal(box => box.DialogResult = DialogResult.OK);
        using (var start = new MainForm())
            Assert.False(start.Initialize(new[] { "/register:" + jtc }));
        // The file is copied under the lowercase .jtc extension, and its base name becomes the
        // user's default alias.
        Assert.True(File.Exists(Path.Combine(m_dir, "Site.jtc")));
        Assert.Equal("Site", Registry.CurrentUser.OpenSubKey("Environment").GetValue("DEFAULT_JTX_DB"));
        // Any other start stops at the licence check, which the licence engine refuses.
        string said = null;
        // msgbox_text is a private field of the message box form, read so that its text can be
        // compared with the resource.
        OnModal(box => { said = (string)Get(box, "msgbox_text"); box.DialogResult = DialogResult.OK; });
        using (var start = new MainForm())
            Assert.False(start.Initialize(new string[0]));
        Assert.Equal(Resources.ErrorNotLicensed, said);

        using (MainForm form = Open("P037"))
        {
            var licence = new RecordingLicence();
            form.GetType().GetField("m_AoInitialize", F).SetValue(form, licence);
            form.Show();
            var timer = new LicenseTimer { Interval = 120000 };
            timer.ShutdownCallback += (ShutdownCallbackHandler)Delegate.CreateDelegate(typeof(ShutdownCallbackHandler), form, "Shutdown");
            // OnTick is invoked directly, so no real two-minute interval has to pass.
            MethodInfo tick = typeof(Timer).GetMethod("OnTick", F);
            // Twenty-nine ticks leave the window open, and the thirtieth calls Shutdown; at 120000
            // ms a tick, that is 30 × 2 minutes, one hour without a licence.
            for (int i = 0; i < 29; i++)
                tick.Invoke(timer, new object[] { EventArgs.Empty });
            Assert.True(form.Visible);

            tick.Invoke(timer, new object[] { EventArgs.Empty });
            // Pumping the message queue lets the close that Shutdown started complete before the
            // disposal is checked.
            Application.DoEvents();
            Assert.True(form.IsDisposed);
            // On close, the extension is checked in before the licence object is shut down.
            Assert.Equal(new[] { "CheckInExtension", "Shutdown" }, licence.Calls.Take(2));
        }
    }

    [Fact]
    public void TheMainWindowOpensOnTheAliasOrTheDefaultShowsItsViewsMenuAndToolbarsSwitchesViewsAndChangesTheDatabase()
    {
        // An empty alias makes the application open the default alias from the registry, P037.
        using (MainForm form = Open(""))
        {
            form.Show();
            IJTXApplication app = App(form);
            JTXMainControl control = Control(form);
            Assert.Equal(new[] { "Workflow Administrator", "P037" }, Status(form));
            Assert.False(((SplitContainer)Get(control, "m_splitContainer")).Panel1Collapsed);
            string[] views = ((UltraExplorerBar)Get(control, "m_explorerBar")).Groups.Select(g => g.Text).ToArray();
            Assert.Equal("Jobs", views[0]);
            Assert.Same(app.CurrentView.ViewPanel, ((Panel)Get(control, "m_viewPanel")).Controls[0]);
            var toolbars = ((UltraToolbarsManager)Get(control, "m_toolbars")).Toolbars.ToArray();
            Assert.Equal(new[] { true, false, false }, toolbars.Select(t => t.IsMainMenuBar));
            Assert.Equal(new[] { "Main Menu", "Standard", "Workflow" }, toolbars.Select(t => t.Text));
            Assert.Equal(new[] { "&File", "&Edit", "&Job", "&View", "&Tools", "&Help" }, toolbars[0].Tools.Cast<ToolBase>().Select(t => t.SharedProps.Caption));

            ToolStrip headers = ((UltraExplorerBar)Get(control, "m_explorerBar")).Controls.OfType<ToolStrip>().Single();
            // Each explorer bar group has a header button in this ToolStrip; clicking the last one
            // switches to the last view.
            headers.Items[views.Length - 1].PerformClick();
            Assert.Equal(views.Last(), app.CurrentView.Name);
            Assert.Same(app.CurrentView.ViewPanel, ((Panel)Get(control, "m_viewPanel")).Controls[0]);

            // Changing the database must refresh both status panels with the new administrator
            // name and alias.
            app.SetCurrentDatabase(new ESRI.ArcGIS.JTX.JTXDatabaseManagerClass().GetDatabase("Second"));
            Assert.Equal(new[] { "Second Administrator", "Second" }, Status(form));
            app.StatusMessage = "Ready";
            // StatusMessage goes to panel 2, after the user panel and the alias panel.
            Assert.Equal("Ready", ((UltraStatusBar)Get(control, "m_statusBar")).Panels[2].Text);
        }
        using (MainForm form = Open("P037"))
            Assert.Equal("P037", App(form).CurrentDatabase.Alias);
    }

    [Fact]
    public void AUserWhoIsNotInTheDatabaseIsRefusedAndTheViewListCanBeHidden()
    {
        Assert.Equal(UIText("UserNotRegistered"), Assert.Throws<Exception>(() => Open("Other")).Message);
        // ShowViewPanel set to 0 collapses the view list; Dispose undoes this Set.
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ShowViewPanel", 0);
        using (MainForm form = Open("P037"))
            Assert.True(((SplitContainer)Get(Control(form), "m_splitContainer")).Panel1Collapsed);
    }

    [Fact]
    public void TheSavedPlacementIsRestoredAndSavedOnClose()
    {
        MethodInfo load = typeof(Form).GetMethod("OnLoad", F);
        // A saved Maximized state is restored as maximized, and the saved size is not applied.
        Settings.Default.FormState = (int)FormWindowState.Maximized;
        Settings.Default.FormSize = new Size(700, 500);
        using (var form = new MainForm())
        {
            load.Invoke(form, new object[] { EventArgs.Empty });
            Assert.Equal(FormWindowState.Maximized, form.WindowState);
            Assert.NotEqual(new Size(700, 500), form.Size);
        }
        // A saved Minimized state comes back as Normal, and the off-screen X of -150 is moved to 0
        // while the 700×500 size is kept.
        Settings.Default.FormState = (int)FormWindowState.Minimized;
        Settings.Default.FormPosition = new Point(-150, 20);
        using (var form = new MainForm())
        {
            load.Invoke(form, new object[] { EventArgs.Empty });
            Assert.Equal(FormWindowState.Normal, form.WindowState);
            Assert.Equal(new Rectangle(0, 0, 700, 500), form.Bounds);
        }
        using (MainForm form = Open("P037"))
        {
            form.Show();
            form.SetBounds(30, 40, 640, 480);
            // With the recording licence in place, closing reaches the licence check-in without a
            // real licence engine.
            form.GetType().GetField("m_AoInitialize", F).SetValue(form, new RecordingLicence());
            form.Close();
            Application.DoEvents();
            Assert.True(form.IsDisposed);
        }
        // Reload rereads the stored settings, which shows that close persisted the 30, 40, 640,
        // 480 bounds rather than only holding them in memory.
        Settings.Default.Reload();
        using (var form = new MainForm())
        {
            load.Invoke(form, new object[] { EventArgs.Empty });
            Assert.Equal(new Rectangle(30, 40, 640, 480), form.Bounds);
        }
    }

    [Fact]
    public void SuspendMinimizesTheWindowAndResumeRestoresIt()
    {
        using (MainForm form = Open("P037"))
        {
            form.WindowState = FormWindowState.Maximized;
            App(form).Suspend();
            Assert.Equal(FormWindowState.Minimized, form.WindowState);
            App(form).Resume();
            Assert.Equal(FormWindowState.Maximized, form.WindowState);
        }
    }

    [Fact]
    public void KeyboardShortcutsReachTheCommandsAndTheCurrentView()
    {
        using (MainForm form = Open("P037"))
        {
            form.Show();
            MethodInfo keyDown = typeof(Control).GetMethod("OnKeyDown", F);
            Form shown = null;
            OnModal(f => { shown = f; f.Close(); });
            // Ctrl+F opens the find-jobs dialog modally; OnModal records it and closes it, so the
            // call returns.
            keyDown.Invoke(form, new object[] { new KeyEventArgs(Keys.Control | Keys.F) });
            Assert.Equal("FindJobForm", shown.GetType().Name);
            // F5 moves the focus into the current view's contents panel.
            keyDown.Invoke(form, new object[] { new KeyEventArgs(Keys.F5) });
            Assert.True(App(form).CurrentView.ContentsPanel.Panel.ContainsFocus);
        }
    }
}
