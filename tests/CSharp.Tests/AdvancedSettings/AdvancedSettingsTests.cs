/*
 * Checks the advanced settings form against the machine-wide registry key. Values written before
 * the form opens must show in its controls, and clicking OK must write edited fields back while
 * leaving the other fields as they were. The key's earlier values are captured first and put back
 * in the finally block, so the test leaves the machine's settings as it found them.
 */
using System.Linq;
using System.Windows.Forms;
using JTXAdvancedSettings;
using Microsoft.Win32;
using Xunit;

[Collection("WinForms")]
public class AdvancedSettingsTests
{
    const string Key = @"Software\ESRI\WMX\10.8";

    [Fact]
    public void FormShowsTheStoredSettingsAndOkWritesAChangeBack()
    {
        RegistryKey hKey = Registry.LocalMachine.CreateSubKey(Key);
        // Snapshot of every value under the key, taken before any write. The finally block
        // rebuilds the key from it.
        var saved = hKey.GetValueNames().ToDictionary(n => n, n => hKey.GetValue(n));
        try
        {
            hKey.SetValue("LogLevel", 4);
            hKey.SetValue("ConnPath", "/data/conn");
            hKey.SetValue("LogsPath", "/data/logs");
            hKey.SetValue("JobsPath", "/data/jobs");
            hKey.SetValue("PackagesPath", "/data/packages");
            using (var frm = new frmAdvancedSettings())
            {
                frm.Show();
                Control Find(string name) => frm.Controls.Find(name, true)[0];
                Assert.Equal(4, ((NumericUpDown)Find("numLogLevel")).Value);
                Assert.Equal("/data/conn", Find("txtDatabaseFolder").Text);
                Assert.Equal("/data/logs", Find("txtLogFolder").Text);
                Assert.Equal("/data/jobs", Find("txtJobsFolder").Text);
                Assert.Equal("/data/packages", Find("txtPackagesFolder").Text);

                Find("txtJobsFolder").Text = "/srv/jobs";
                ((NumericUpDown)Find("numLogLevel")).Value = 2;
                ((Button)Find("cmdOK")).PerformClick();
                Assert.False(frm.Visible);
            }
            using (RegistryKey hRead = Registry.LocalMachine.OpenSubKey(Key))
            {
                Assert.Equal("/srv/jobs", hRead.GetValue("JobsPath"));
                Assert.Equal(2, hRead.GetValue("LogLevel"));
                Assert.Equal("/data/logs", hRead.GetValue("LogsPath"));
            }
        }
        finally
        {
            // Every name is deleted first, so values that the test or the form added, and that
            // were not in the snapshot, do not survive.
            foreach (string n in hKey.GetValueNames()) hKey.DeleteValue(n);
            foreach (var kv in saved) hKey.SetValue(kv.Key, kv.Value);
            hKey.Close();
        }
    }
}
