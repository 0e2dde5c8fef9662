using System;
using System.Collections.Generic;
using System.IO;
using System.Linq;
using System.Reflection;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX.CommonUtilities;
using ESRI.ArcGIS.JTXUI;
using Infragistics.Win.UltraWinTree;
using Microsoft.Win32;
using Xunit;

/// <summary>
/// What the configuration manager tests (046) share: copies of the sample database, administered by the user running
/// the tests, in a connection folder whose default is P046; the registry values a test sets, put back on Dispose; field
/// access; and the answering of the modal dialogs that an action shows.
/// </summary>
public abstract class ConfigManagerFixture : IDisposable
{
    protected const BindingFlags F = BindingFlags.NonPublic | BindingFlags.Instance;
    protected readonly string m_dir = Path.Combine(Path.GetTempPath(), "P046_" + Guid.NewGuid().ToString("N"));
    readonly List<Action> m_restore = new List<Action>();

    /// <summary>Writes each database, the sample changed by its function, and its connection file.</summary>
    protected ConfigManagerFixture(params (string alias, Func<string, string> change)[] databases)
    {
        Directory.CreateDirectory(m_dir);
        string data = File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "SampleDatabase.xml")).Replace("\"root\"", "\"" + Environment.UserName + "\"");
        foreach (var (alias, change) in databases)
        {
            File.WriteAllText(Path.Combine(m_dir, alias + ".xml"), change(data));
            File.WriteAllText(Path.Combine(m_dir, alias + ".jtc"), "<JTXConnection dataFile=\"" + alias + ".xml\"/>");
        }
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "ConnPath", m_dir);
        Set(Registry.LocalMachine, Constants.LOCALMACHINE_JTX_KEY, "InstallDir", null);
        Set(Registry.CurrentUser, "Environment", "DEFAULT_JTX_DB", "P046");
        ConfigurationCache.InvalidateCache();
    }

    public virtual void Dispose()
    {
        m_restore.ForEach(a => a());
        ConfigurationCache.InvalidateCache();
        Directory.Delete(m_dir, true);
    }

    /// <summary>Sets (or, for null, removes) a registry value for this test; Dispose puts the old one back.</summary>
    protected void Set(RegistryKey root, string path, string name, object value)
    {
        using (RegistryKey key = root.CreateSubKey(path))
        {
            object old = key.GetValue(name);
            m_restore.Add(() => { using (RegistryKey k = root.CreateSubKey(path)) if (old == null) k.DeleteValue(name, false); else k.SetValue(name, old); });
            if (value == null) key.DeleteValue(name, false); else key.SetValue(name, value);
        }
    }

    /// <summary>A field of the object's class or of a base class.</summary>
    protected static T Get<T>(object o, string field)
    {
        for (Type t = o.GetType(); t != null; t = t.BaseType)
            if (t.GetField(field, F) is FieldInfo info)
                return (T)info.GetValue(o);
        throw new MissingFieldException(o.GetType().Name + " " + Message(o), field);
    }

    protected static string Message(object box) => (string)box.GetType().GetField("msgbox_text", F)?.GetValue(box);
    protected static IEnumerable<Control> Controls(Control c) => c.Controls.Cast<Control>().SelectMany(x => new[] { x }.Concat(Controls(x)));
    protected static IEnumerable<UltraTreeNode> All(TreeNodesCollection nodes) => nodes.Cast<UltraTreeNode>().SelectMany(n => new[] { n }.Concat(All(n.Nodes)));

    /// <summary>
    /// Runs the action; the modal dialogs it shows are answered in turn (None: the answer closes the dialog itself). A
    /// dialog that an answer leaves open, whose answer fails or that no answer expects is cancelled, failing the test.
    /// </summary>
    protected static void Answering(Action action, params Func<Form, DialogResult>[] answers)
    {
        var queue = new Queue<Func<Form, DialogResult>>(answers);
        var shown = new HashSet<Form>();
        Exception failure = null;
        EventHandler idle = (s, e) =>
        {
            Form dialog = Application.OpenForms.Cast<Form>().LastOrDefault(x => x.Visible && x.Modal && !shown.Contains(x));
            if (dialog == null) return;
            shown.Add(dialog);
            DialogResult result = DialogResult.Cancel;
            try { result = queue.Count > 0 ? queue.Dequeue()(dialog) : throw new Exception("Unexpected dialog " + dialog.Text + ": " + (Message(dialog) ?? dialog.GetType().Name)); }
            catch (Exception ex) { failure = failure ?? ex; }
            if (result != DialogResult.None) dialog.DialogResult = result;
            else if (dialog.Visible && dialog.DialogResult == DialogResult.None) dialog.DialogResult = DialogResult.Cancel;
        };
        Application.Idle += idle;
        try { action(); }
        finally { Application.Idle -= idle; }
        if (failure != null) throw new Exception("An answer failed", failure);
        Assert.Empty(queue);
    }
}
