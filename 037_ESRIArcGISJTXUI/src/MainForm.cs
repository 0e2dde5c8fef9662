/*
 * Runs the JTX desktop client's main window and its start-up. Initialize either copies a .jtc
 * connection file named by the register argument and stops, or checks out the product and JTX
 * extension licenses, builds the JTXApplication behind a splash screen and attaches it to the
 * embedded view control. After a successful start, a license timer can call Shutdown, which closes
 * the form. A close by the user is handed to the application object; any other close saves window
 * placement to user settings, shuts down the database and releases the licenses. The view
 * control's events minimize, restore or exit the window, and form-level key handling maps
 * shortcuts to its commands.
 */
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTXUI.Forms;
using System;
using System.IO;
using System.Windows.Forms;
using ESRI.ArcGIS.JTXUI.Properties;
using Microsoft.Win32;
using ESRI.ArcGIS.JTX.CommonUtilities;

namespace ESRI.ArcGIS.JTXUI
{
    internal sealed partial class MainForm : System.Windows.Forms.Form
    {
        #region Member Variables

        /// <summary>
        /// Created first in Initialize. LicenseCheck initializes the product and checks out the JTX
        /// extension through it, and FormClosing checks the extension back in and shuts it down.
        /// </summary>
        private IAoInitialize m_AoInitialize;
        /// <summary>
        /// Built in Initialize only after licensing succeeds. A user close is routed to its
        /// Shutdown, and FormClosing casts it to IJTXApplicationAdmin to shut down the database.
        /// </summary>
        private IJTXApplication m_ipApplication;
        /// <summary>
        /// Set when the view control suspends the application and read back on resume. Before any
        /// suspend it holds the enum default, Normal.
        /// </summary>
        private System.Windows.Forms.FormWindowState m_eLastWindowState;
        private LicenseTimer m_pLicenseTimer;

        /// <summary>
        /// Subkey of HKEY_CURRENT_USER where the registered connection name is written as
        /// DEFAULT_JTX_DB.
        /// </summary>
        const string JTXRegEnvironment = "Environment";
        /// <summary>
        /// Value name and HKEY_LOCAL_MACHINE subkey that hold the connection folder path. The
        /// constructor fills both from Constants before Initialize reads them.
        /// </summary>
        string JTXRegConnPath = "";
        string JTXRegRoot = "";
        #endregion
        #region Constructors

        public MainForm()
            : base()
        {
            JTXRegConnPath = Constants.CONNPATH_KEY;
            JTXRegRoot = Constants.LOCALMACHINE_JTX_KEY;
            // Keeps the form hidden while Initialize runs. Only the last step of a successful
            // Initialize shows it.
            Visible = false;
            InitializeComponent();
            Icon = ESRI.ArcGIS.JTXUI.Properties.Resources.JTX_Application;
        }

        #endregion
        
        #region Member Functions
        /// <summary>
        /// Returns true only when the caller should run the form. Every failure, and every use of
        /// the register argument, returns false so the process ends without a main window.
        /// </summary>
        public bool Initialize(string[] args)
        {
			
            //Initialize AoInitialize...
            try
            {
                // LicenseCheck depends on this object and reports a failure if it is null.
                m_AoInitialize = new AoInitializeClass();
            }
            catch (System.Exception)
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToInitialize,
                    ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                    System.Windows.Forms.MessageBoxIcon.Stop);

                return false;
            }

            //MUST do before doing anything else as it can overwrite a previously existing file
            JTXUtilities.CopyExistingConnectionFiles();
            JTXUtilities.SetLocale();
            //MAKE SURE YOU DO THIS
            //otherwise doubles will try to be doubles based on local language
			

            object[] inputArgs = System.Array.ConvertAll<string, object>(args, s => s);

            // The arguments were copied into an object array because GetArgument takes the array
            // by ref, and a ref parameter must match its declared type exactly.
            string regPath = "";
            if (StepUtilities.GetArgument(ref inputArgs, "register", true, out regPath)) // selecting this command line option means to copy the jtx file into a new connection
            {
                // The extension test ignores case, so ".JTC" passes. Any other extension stops
                // before the file's existence is checked.
                if (!Path.GetExtension(regPath).Equals(".jtc", System.StringComparison.OrdinalIgnoreCase))
                { 
                    System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.InputMustBeJTC,
                        ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Stop);

                    return false;
                }
                if (File.Exists(regPath))
                {
                    String newFileName = Path.GetFileNameWithoutExtension(regPath);

                    // Reads the connection folder from the machine-wide key and expands any
                    // environment-variable parts in the stored path.
                    string connPath = System.Environment.ExpandEnvironmentVariables(Microsoft.Win32.Registry.LocalMachine.OpenSubKey(JTXRegRoot).GetValue(JTXRegConnPath) as String);

                    if (!Directory.Exists(connPath))
                    {
                        try
                        {
                            Directory.CreateDirectory(connPath);
                        }
                        catch (System.Exception)
                        {
                            System.Windows.Forms.MessageBox.Show(String.Format(ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToCreateConnDir, connPath),
                                ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                                System.Windows.Forms.MessageBoxIcon.Stop);
                        }
                    }
                    // this overwrites/replaces the "connections"
                    String defaultConnFileName = Path.Combine(connPath, newFileName + ".jtc");
                    // fileName holds the target name without its extension. That name, not the
                    // full path, becomes the default connection.
                    int num = 0;
                    string fileName = newFileName;
                    // Answering Yes keeps the original name and lets the copy overwrite the file.
                    // No searches for a free numbered name, and Cancel ends start-up.
                    if (File.Exists(defaultConnFileName))
                    {
                        System.Windows.Forms.DialogResult userResult = System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ConnExistsDoYouWantToOverwrite,
                            ESRI.ArcGIS.JTXUI.Properties.Resources.ConnExists, System.Windows.Forms.MessageBoxButtons.YesNoCancel,
                            System.Windows.Forms.MessageBoxIcon.Question);

                        if (userResult == DialogResult.Cancel)
                            return false;
                        else if (userResult == DialogResult.No)
                        {
                            // if the connection already exists, ask about overwriting, if they choose no then create a new connection
                            while (File.Exists(defaultConnFileName))
                            {
                                // Example: with Prod.jtc and Prod1.jtc already present, the loop
                                // tries Prod1 and then Prod2. It stops at Prod2.jtc, so fileName
                                // becomes "Prod2".
                                num += 1;
                                fileName = newFileName + num;
                                defaultConnFileName = Path.Combine(connPath, fileName + ".jtc");
                            }
                        }
                    }
                    // Overwrite is true, so a Yes answer replaces the existing connection file.
                    File.Copy(regPath, defaultConnFileName, true);
                    RegistryKey WorkspaceEnv;
                    WorkspaceEnv = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(JTXRegEnvironment, true);
                    // HKCU\Environment holds per-user environment variables, so the new connection
                    // name becomes the value of DEFAULT_JTX_DB.
                    WorkspaceEnv.SetValue("DEFAULT_JTX_DB", fileName);  //set default connection

                    System.Windows.Forms.MessageBox.Show(String.Format(ESRI.ArcGIS.JTXUI.Properties.Resources.ConnectionCreatedDetail, fileName),
                        ESRI.ArcGIS.JTXUI.Properties.Resources.ConnectionCreated, System.Windows.Forms.MessageBoxButtons.OK,
                         System.Windows.Forms.MessageBoxIcon.Information);
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show(String.Format(ESRI.ArcGIS.JTXUI.Properties.Resources.ConnFileNoExist, regPath),
                        ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Stop);
                }
                // Registration never opens the main window, whether or not the copy succeeded.
                return false;
            }

            string dataSourceAlias = ""; // the alias of the datasource to use. Blank if we need to open the recent connection screen
            StepUtilities.GetArgument(ref inputArgs, "databasealias", true, out dataSourceAlias);
            // A false result has already shown its own message, so this step just stops.
            if (LicenseCheck() == false)
                return false;

            //Instantiating an application object requires an ESRI license to be checked out.  We must resolve this
            //before instantiating the app.
            MainSplash mainSplash = null;
            try
            {
                //Display Splash Screen
                mainSplash = new MainSplash();
                // The splash covers the two slow steps: constructing the application object and
                // attaching it to the view control.
                mainSplash.ProgressMin = 1;
                mainSplash.ProgressMax = 2;
                mainSplash.SetBitmap(Resources.WMX_App_Splash);
                mainSplash.Update();
                mainSplash.Show();

                //Initialize application
                mainSplash.ProgressValue = 0;
                mainSplash.ProgressCaption = Resources.InitializingApplication;
                mainSplash.Refresh();

                // Any exception here or in Attach lands in the catch below, which closes the
                // splash and returns false.
                m_ipApplication = new JTXApplication(this, dataSourceAlias);

                //Attach control to application
                mainSplash.ProgressValue = 1;
                mainSplash.ProgressCaption = Resources.AttachingApplication;
                mainSplash.Refresh();

                // Binds the view control created in InitializeComponent to the new application
                // object.
                m_jtxViewControl.Attach(m_ipApplication);
                mainSplash.Refresh();
                mainSplash.Close();
            }
            catch (System.Exception ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message, ESRI.ArcGIS.JTXUI.Properties.Resources.Error,
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Stop);

                if (mainSplash != null)
                    mainSplash.Close();
                return false;
            }
            // The timer starts only after the application is attached. Its ShutdownCallback calls
            // Shutdown, which closes the form through the normal FormClosing path.
            m_pLicenseTimer = new LicenseTimer();
            m_pLicenseTimer.ShutdownCallback += new ShutdownCallbackHandler(Shutdown);
            m_pLicenseTimer.Interval = 120000; //set license check to 2 minutes
            m_pLicenseTimer.Enabled = true;
            Visible = true;
            return true;
        }
        
        #region EventHandlers
        /// <summary>
        /// Restores the placement saved by FormClosing, and any error while reading the settings
        /// leaves the designer defaults. Only Normal (0) and Maximized (2) states are applied, so a
        /// stored 1 (Minimized) or any other value is ignored.
        /// </summary>
        private void MainForm_Load(object sender, System.EventArgs e)
        {
            //set the form size
            try
            {
                if (Settings.Default.FormState == (int)(FormWindowState.Normal) || Settings.Default.FormState == (int)(FormWindowState.Maximized))
                    WindowState = (System.Windows.Forms.FormWindowState)Settings.Default.FormState;
                // Size and position are applied only when the window is not maximized.
                if (FormWindowState.Maximized != WindowState)
                {
                    System.Drawing.Size itsSize = Settings.Default.FormSize;
                    Size = Settings.Default.FormSize;
                    System.Drawing.Point itsLoc = Settings.Default.FormPosition;
                    // The saved position is used only if both coordinates exceed -100. For
                    // example, (-150, 40) is ignored and the form keeps its default location.
                    if (Settings.Default.FormPosition.X > -100 && Settings.Default.FormPosition.Y > -100)
                        Location = Settings.Default.FormPosition;
                }
            }
            catch (System.Exception)
            {
            }
        }
        private void MainForm_FormClosing(object sender, System.Windows.Forms.FormClosingEventArgs e)
        {
            // Exceptions from the application shutdown, the settings save or the database shutdown
            // are swallowed, so the finally block still runs.
            try
            {
                // WinForms also reports a Close() call from code as UserClosing. So both the close
                // box and Shutdown take this branch: the close is cancelled and handed to the
                // application object.
                if (e.CloseReason == System.Windows.Forms.CloseReason.UserClosing)
                {
                    e.Cancel = true;
                    m_ipApplication.Shutdown();
                    return;
                }

                // Placement is saved only when the window is not minimized, so the next start
                // never opens minimized. For example, a maximized window stores FormState 2 and
                // reopens maximized.
                if (WindowState != System.Windows.Forms.FormWindowState.Minimized)
                {
                    Settings.Default.FormState = (int)WindowState;
                    Settings.Default.FormPosition = Location;
                    Settings.Default.FormSize = Size;
                    Settings.Default.Save();
                }
				
                ((IJTXApplicationAdmin)m_ipApplication).ShutdownDatabase();
            }
            catch (System.Exception)
            {
            }
		   finally
		   {
                // The finally block runs on every call, including the cancelled user close. It
                // checks in the JTX extension, then shuts down the license object.
                m_AoInitialize.CheckInExtension(esriLicenseExtensionCode.esriLicenseExtensionCodeJTX);
                m_AoInitialize.Shutdown();
            }
        }
        private void exitToolStripMenuItem_Click(object sender, System.EventArgs e)
        {
            // The menu exit takes the same close path as the license timer.
            Shutdown();
        }
        #endregion

        #region Private Functions
        /// <summary>
        /// Returns true only through the esriLicenseCheckedOut branch, once the JTX extension is
        /// held. Statuses not tested here fall through to the final false with no message, and an
        /// exception falls through after an error message.
        /// </summary>
        private bool LicenseCheck()
        {
            if (m_AoInitialize == null)
            {
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToInitialize,
                    ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                    System.Windows.Forms.MessageBoxIcon.Stop);

                return false;
            }
            try
            {
                esriLicenseStatus licenseStatus;
                // Only Advanced or Standard default product codes are accepted. Any other code is
                // refused before a license is requested.
                esriLicenseProductCode productCode = JTXUtilities.GetDefaultProductCode();
                if (productCode != esriLicenseProductCode.esriLicenseProductCodeAdvanced && productCode != esriLicenseProductCode.esriLicenseProductCodeStandard)
                {
                    System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorNotLicensed,
                        ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Warning);
                    return false;
                }
                // The product is initialized only if it reports available. The status returned by
                // Initialize then decides the outcome below.
                if (m_AoInitialize.IsProductCodeAvailable(productCode) == esriLicenseStatus.esriLicenseAvailable)
                {
                    licenseStatus = m_AoInitialize.Initialize(productCode);
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorNotLicensed,
                         ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                         System.Windows.Forms.MessageBoxIcon.Warning);
                    return false;
                }
                if (licenseStatus == esriLicenseStatus.esriLicenseFailure)
                {
                    System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorNotLicensed,
                        ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Warning);
                    return false;
                }
                else if (licenseStatus == esriLicenseStatus.esriLicenseNotLicensed)
                {
                    System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorLicenseInUse,
                        ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                       System.Windows.Forms.MessageBoxIcon.Warning);
                    return false;
                }
                else if (licenseStatus == esriLicenseStatus.esriLicenseUnavailable)
                {
                    System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorLicenseFailure,
                        ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Warning);
                    return false;
                }
                else if (licenseStatus == esriLicenseStatus.esriLicenseAlreadyInitialized)
                {
                    System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.ErrorLicenseInitialized,
                        ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                        System.Windows.Forms.MessageBoxIcon.Warning);
                    return false;
                }
                else if (licenseStatus == esriLicenseStatus.esriLicenseCheckedOut)
                {
                    // The extension is checked out only if it is not already held. Its
                    // availability is first tested against the same product code.
                    if (m_AoInitialize.IsExtensionCheckedOut(esriLicenseExtensionCode.esriLicenseExtensionCodeJTX) == false)
                    {
                        // licenseStatus is reused here and now holds the extension's status, not
                        // the product's.
                        licenseStatus = m_AoInitialize.IsExtensionCodeAvailable(productCode, esriLicenseExtensionCode.esriLicenseExtensionCodeJTX);
                        if (licenseStatus != esriLicenseStatus.esriLicenseAvailable)
                        {
                            System.Windows.Forms.MessageBox.Show(this, ESRI.ArcGIS.JTXUI.Properties.Resources.AllLicensesUsed, ESRI.ArcGIS.JTXUI.Properties.Resources.LicenseUnavailable,
                                MessageBoxButtons.OK, MessageBoxIcon.Warning);
                            return false;
                        }
                        else
                        {
                            licenseStatus = m_AoInitialize.CheckOutExtension(esriLicenseExtensionCode.esriLicenseExtensionCodeJTX);
                            if (licenseStatus != esriLicenseStatus.esriLicenseCheckedOut)
                            {
                                // Could not check out the extension....
                                System.Windows.Forms.MessageBox.Show(this, ESRI.ArcGIS.JTXUI.Properties.Resources.UnspecifiedLicenseError, ESRI.ArcGIS.JTXUI.Properties.Resources.LicenseUnavailable,
                                    MessageBoxButtons.OK, MessageBoxIcon.Warning);
                                return false;
                            }
                        }
                    }
                    return true;
                }
            }
            catch (System.Exception)
            {
                // Any exception from the license calls is reported as an initialization failure,
                // and the method then returns false.
                System.Windows.Forms.MessageBox.Show(ESRI.ArcGIS.JTXUI.Properties.Resources.UnableToInitialize,
                  ESRI.ArcGIS.JTXUI.Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK,
                  System.Windows.Forms.MessageBoxIcon.Stop);
            }
            return false;
        }

        #region JTXViewControl Event Handlers
        private void m_jtxViewControl_OnApplicationShutdown(EventArgs e)
        {
            // Application.Exit closes the form with a reason other than UserClosing. FormClosing
            // then saves placement and releases the licenses instead of cancelling the close.
            Application.Exit();
        }
        private void m_jtxViewControl_OnApplicationResume(EventArgs e)
        {
            WindowState = m_eLastWindowState;
        }
        private void m_jtxViewControl_OnApplicationSuspend(EventArgs e)
        {
            // Stores the current state before minimizing so that resume can put it back.
            m_eLastWindowState = WindowState;
            WindowState = System.Windows.Forms.FormWindowState.Minimized;
        }
        #endregion

        #region Keyboard Handlers

        /// <summary>
        /// KeyPreview is set in the designer, so the form sees these keys before the focused child
        /// control. Only the Ctrl modifier is tested: Ctrl+Shift+S still saves all, Shift+F5 still
        /// maps to FocusOnContents, and any other key is ignored.
        /// </summary>
        private void MainForm_KeyDown(object sender, System.Windows.Forms.KeyEventArgs e)
        {
            if (e.Control == true)
            {
                if (e.KeyCode == System.Windows.Forms.Keys.S)
                    m_jtxViewControl.ExecuteCommand(Shortcut.SaveAll);
                else if (e.KeyCode == System.Windows.Forms.Keys.N)
                    m_jtxViewControl.ExecuteCommand(Shortcut.CreateSimpleJob);
                else if (e.KeyCode == System.Windows.Forms.Keys.F)
                    m_jtxViewControl.ExecuteCommand(Shortcut.FindJob);
            }
            else
            {
                if (e.KeyCode == System.Windows.Forms.Keys.F5)
                    m_jtxViewControl.ExecuteCommand(Shortcut.FocusOnContents);
                else if (e.KeyCode == System.Windows.Forms.Keys.F6)
                    m_jtxViewControl.ExecuteCommand(Shortcut.RotateTabRight);
                else if (e.KeyCode == System.Windows.Forms.Keys.F7)
                    m_jtxViewControl.ExecuteCommand(Shortcut.RotateTabLeft);
            }
        }

        #endregion
        private void Shutdown()
        {
            // Close() raises FormClosing with UserClosing, so this leads to the application
            // object's Shutdown.
            Close();
        }
       #endregion
        #endregion

        #region Dispose
        /// <summary>
        /// Besides the designer components, disposes the license timer, which exists only if
        /// Initialize got past application start-up.
        /// </summary>
        protected override void Dispose(bool disposing)
        {
            if (disposing)
            {
                if (components != null)
                {
                    components.Dispose();
                }

                if (m_pLicenseTimer != null)
                {
                    this.m_pLicenseTimer.Dispose();
                }
             }
            base.Dispose(disposing);
        }
       #endregion
    }
}
