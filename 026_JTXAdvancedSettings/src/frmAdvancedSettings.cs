/*
 * Reads five values from one key under HKEY_LOCAL_MACHINE into the dialog's controls when it
 * loads, and writes the controls back to that key when OK is clicked. Load fills only the controls
 * whose values exist, leaving the rest as the designer set them. Cancel closes without writing
 * anything.
 */
using System;
using System.Data;
using System.Windows.Forms;
using Microsoft.Win32;

namespace JTXAdvancedSettings
{
    public partial class frmAdvancedSettings : Form
    {
        public frmAdvancedSettings()
        {
            InitializeComponent();
        }


        ///<summary>
        ///The main entry point for the application.
        ///</summary>
        [STAThread]
        static void Main()
        {
            Application.Run(new frmAdvancedSettings());
        }

        private void frmAdvancedSettings_Load(object sender, EventArgs e)
        {
            // Opened read-only; if the key is missing, every control keeps its designer value.
            RegistryKey hKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"Software\ESRI\WMX\10.8");
            if (hKey != null)
            {
                object oRegValue = hKey.GetValue("LogLevel");
                if (oRegValue != null)
                    numLogLevel.Value = (int)oRegValue;
                oRegValue = hKey.GetValue("ConnPath");
                if (oRegValue != null)
                    txtDatabaseFolder.Text = (string)oRegValue;
                oRegValue = hKey.GetValue("LogsPath");
                if (oRegValue != null)
                    txtLogFolder.Text = (string)oRegValue;
                oRegValue = hKey.GetValue("JobsPath");
                if (oRegValue != null)
                    txtJobsFolder.Text = (string)oRegValue;
                oRegValue = hKey.GetValue("PackagesPath");
                if (oRegValue != null)
                    txtPackagesFolder.Text = (string)oRegValue;
            }
        }

        private void cmdCancel_Click(object sender, EventArgs e)
        {
            this.Close();
        }

        private void cmdOK_Click(object sender, EventArgs e)
        {
            // The second argument opens the key writable, which SetValue needs.
            RegistryKey hKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(@"Software\ESRI\WMX\10.8", true);
            if (hKey != null)
            {
                // Cast to int so the value is stored as a DWORD, matching the int cast on load.
                hKey.SetValue("LogLevel", (int)numLogLevel.Value);
                hKey.SetValue("ConnPath", txtDatabaseFolder.Text);
                hKey.SetValue("LogsPath", txtLogFolder.Text);
                hKey.SetValue("JobsPath", txtJobsFolder.Text);
                hKey.SetValue("PackagesPath", txtPackagesFolder.Text);
                this.Close();
            }
            else
            {
                MessageBox.Show("Registry Key Not Found");
            }
        }
    }
}
