/*
 * Tests the utility classes against faked ArcMap objects, the registry and a temporary install
 * folder. Host builds interface proxies whose members are answered by delegates in its Calls
 * table. ArcMap() wires three of these proxies into an application, and the test's m_dirty and
 * m_saves fields hold the document's dirtiness and its save count. Answer arms a timer before a
 * call that shows a modal message box, so the box is closed from inside its own message loop.
 */
using System;
using System.Collections.Generic;
using System.Runtime.Remoting;
using System.Runtime.Remoting.Messaging;
using System.Runtime.Remoting.Proxies;
using System.IO;
using System.Linq;
using System.Runtime.InteropServices.ComTypes;
using System.Windows.Forms;
using esriExtensionState = ESRI.ArcGIS.esriSystem.esriExtensionState;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.JTX.Utilities;
using Microsoft.Win32;
using Xunit;

[Collection("WinForms")]
public class UtilitiesTests
{
    /// <summary>
    /// A host object as ArcMap hands it in: it answers the members named in its table (property getters as
    /// get_Name) and casts to the interfaces it is given.
    /// </summary>
    class Host : RealProxy, IRemotingTypeInfo
    {
        readonly Type[] m_types;
        public readonly Dictionary<string, Func<object[], object>> Calls = new Dictionary<string, Func<object[], object>>();
        /// <summary>
        /// The proxy's declared type is the first listed type, and CanCastTo lets casts to each of
        /// the other listed types succeed as well.
        /// </summary>
        public Host(params Type[] types) : base(types[0]) { m_types = types; }
        public T As<T>() { return (T)GetTransparentProxy(); }
        public string TypeName { get; set; }
        public bool CanCastTo(Type fromType, object o) { return m_types.Contains(fromType); }
        public override IMessage Invoke(IMessage msg)
        {
            var call = (IMethodCallMessage)msg;
            // Each call is sent by method name to its delegate together with the call's arguments.
            // A member with no entry makes the indexer throw KeyNotFoundException. The delegate's
            // result becomes the return value.
            return new ReturnMessage(Calls[call.MethodName](call.Args), null, 0, call.LogicalCallContext, call);
        }
    }

    bool m_dirty;
    int m_saves;

    /// <summary>ArcMap with one map document, /data/Roads.MXD, dirty or not.</summary>
    IApplication ArcMap()
    {
        var doc = new Host(typeof(IDocument), typeof(IDocumentDirty2), typeof(IPersistFile));
        // IsDirty follows the IPersistFile convention: it returns 0 for a changed document and 1
        // for an unchanged one, so a dirty map answers 0.
        doc.Calls["IsDirty"] = a => m_dirty ? 0 : 1;
        doc.Calls["SetClean"] = a => { m_dirty = false; return null; };
        var templates = new Host(typeof(ITemplates));
        string[] files = { "Normal.mxt", "/data/Roads.MXD" };
        templates.Calls["get_Count"] = a => files.Length;
        // get_Item indexes the two-entry array directly, so any index past 1 throws.
        templates.Calls["get_Item"] = a => files[(int)a[0]];
        var app = new Host(typeof(IApplication));
        app.Calls["get_Name"] = a => "ArcMap";
        app.Calls["get_Document"] = a => doc.As<IDocument>();
        app.Calls["get_Templates"] = a => templates.As<ITemplates>();
        // Saving only counts the call and does not clear m_dirty, so the map stays dirty after a
        // Yes answer.
        app.Calls["SaveDocument"] = a => { m_saves++; return null; };
        app.Calls["FindExtensionByCLSID"] = a => null;
        return app.As<IApplication>();
    }

    static string s_caption;

    /// <summary>Answers the next message box with the given button and records its caption.</summary>
    static void Answer(DialogResult result)
    {
        var timer = new Timer { Interval = 100 };
        timer.Tick += (s, e) =>
        {
            // The timer ticks on the UI thread and keeps ticking inside the message box's own
            // loop. It waits until a modal form exists, then stops, so it answers only that one
            // box.
            Form box = Application.OpenForms.Cast<Form>().FirstOrDefault(f => f.Modal);
            if (box == null) return;
            timer.Stop();
            s_caption = box.Text;
            box.DialogResult = result;
        };
        timer.Start();
    }

    [Fact]
    public void SaveMXDAsksBeforeSavingAChangedMap()
    {
        IApplication app = ArcMap();
        // A clean map returns 0 without a prompt or a save.
        Assert.Equal(0, MXDUtilities.SaveMXD(app));
        Assert.Equal(0, m_saves);

        m_dirty = true;
        Answer(DialogResult.Yes);
        Assert.Equal(0, MXDUtilities.SaveMXD(app));
        Assert.Equal(1, m_saves);
        Assert.Equal("ArcMap", s_caption);

        // SaveDocument left m_dirty set, so this call prompts again; Cancel returns -1 and leaves
        // the map dirty.
        Answer(DialogResult.Cancel);
        Assert.Equal(-1, MXDUtilities.SaveMXD(app));
        Assert.True(m_dirty);

        // No returns 1 and marks the map clean through SetClean, while the save count stays at
        // one.
        Answer(DialogResult.No);
        Assert.Equal(1, MXDUtilities.SaveMXD(app));
        Assert.False(m_dirty);
        Assert.Equal(1, m_saves);
    }

    [Fact]
    public void SetExtensionStateTurnsTheExtensionOnAndKeepsItForTheUser()
    {
        var app = new ESRI.ArcGIS.ArcMapUI.MxApplicationClass();
        var extension = new ESRI.ArcGIS.JTX.JTXExtensionClass { State = esriExtensionState.esriESDisabled };
        app.Extensions.Add(extension);
        string clsid = typeof(ESRI.ArcGIS.JTX.JTXExtensionClass).GUID.ToString("B");
        const string Key = @"HKEY_CURRENT_USER\Software\ESRI\Desktop10.8\ArcMap\Extensions";
        // The value 2 is written first, so the assertion below shows that SetExtensionState
        // rewrote it to 1.
        Registry.SetValue(Key, clsid, 2);
        Assert.True(JTXUtilities.SetExtensionState(app, clsid, esriExtensionState.esriESEnabled));
        Assert.Equal(esriExtensionState.esriESEnabled, extension.State);
        Assert.Equal(1, Registry.GetValue(Key, clsid, null));
        // Enabling an extension that is already enabled returns false.
        Assert.False(JTXUtilities.SetExtensionState(app, clsid, esriExtensionState.esriESEnabled));
        // An identifier that no added extension carries makes the call throw.
        Assert.ThrowsAny<Exception>(() => JTXUtilities.SetExtensionState(app, "{A9B14990-7D97-4fd6-9717-7017700F386E}", esriExtensionState.esriESEnabled));
    }

    [Fact]
    public void TaskAssistantLibrariesLoadFromTheInstallFolder()
    {
        string install = Path.Combine(Path.GetTempPath(), "p007_" + Guid.NewGuid().ToString("N"));
        Directory.CreateDirectory(Path.Combine(install, "bin"));
        const string StepInfo = "Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo.dll";
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, StepInfo), Path.Combine(install, "bin", StepInfo));
        RegistryKey key = Registry.LocalMachine.CreateSubKey(@"SOFTWARE\ESRI\TaskAssistantManager\10.8");
        try
        {
            key.SetValue("InstallDir", install);
            // With this ProductType the manager reports a designer install, as the IsDesigner
            // assertion below expects.
            key.SetValue("ProductType", "2");
            // Another test may have left the process-wide answers of an earlier install behind.
            foreach (string cached in new[] { "m_tamExists", "m_isDesigner" })
                typeof(TAMInstanceManager).GetField(cached, System.Reflection.BindingFlags.NonPublic | System.Reflection.BindingFlags.Static).SetValue(null, null);
            Assert.Equal(Path.Combine(install, "bin"), TAMUtilities.GetTAMBinPath());
            Assert.True(TAMInstanceManager.IsTaskAssistantInstalled);
            Assert.True(TAMInstanceManager.IsDesigner);
            Assert.NotNull(TAMInstanceManager.GetInstance(TAMClassType.SDK_STEPINFO).GetType("Esri.Dorvito.Apps.TaskAssistantSDK.CmdItemEditor"));

            // The ArcMap window helper lives in the ArcMap-only library, which this install does not hold.
            Exception ex = Assert.ThrowsAny<Exception>(() => TAMUtilities.GetTAHistory(ArcMap()));
            Assert.StartsWith("Unable to read the Task Assistant history: ", ex.Message);
        }
        finally
        {
            // Cleanup runs even after a failed assertion and removes the whole registry key and
            // the folder with its copied library.
            Registry.LocalMachine.DeleteSubKeyTree(@"SOFTWARE\ESRI\TaskAssistantManager\10.8");
            Directory.Delete(install, true);
        }
    }
}
