using System;
using System.Globalization;
using System.IO;
using System.Security.Cryptography;
using System.Text;
using System.Threading;
using System.Windows.Forms;
using System.Xml;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using Microsoft.Win32;

namespace ESRI.ArcGIS.JTX.CommonUtilities
{
    /// <summary>
    /// The program's settings (machine-wide under HKLM\LOCALMACHINE_JTX_KEY, per user under HKCU\CURRENT_USER_JTX_KEY),
    /// the registration of its plug-in classes, and helpers shared by the parts.
    /// </summary>
    public static class JTXUtilities
    {
        public enum JTXCATIDType
        {
            CustomSteps = 0,
            JobCallbacks,
            SpatialNotifiers,
            SpatialNotifierEditors
        }

        // The component categories the workflow core reads its plug-ins from, by JTXCATIDType.
        private static readonly string[] s_catids =
        {
            "{5E0F4A9C-2B8D-4C1E-9A76-3F1D2C8B7E01}",
            "{5E0F4A9C-2B8D-4C1E-9A76-3F1D2C8B7E02}",
            "{5E0F4A9C-2B8D-4C1E-9A76-3F1D2C8B7E03}",
            "{5E0F4A9C-2B8D-4C1E-9A76-3F1D2C8B7E04}",
        };

        // The licence manager's key and the value that names the product it hands out.
        private const string LICENSE_KEY = @"SOFTWARE\ESRI\License10.8";
        private const string LICENSE_SOFTWARE_CLASS = "SOFTWARE_CLASS";

        public static void RegisterJTXCustomStep(string strRegKey) { Register(strRegKey, JTXCATIDType.CustomSteps); }
        public static void RegisterSpatialNotifierEditor(string strRegKey) { Register(strRegKey, JTXCATIDType.SpatialNotifierEditors); }
        public static void RegisterSpatialNotifier(string strRegKey) { Register(strRegKey, JTXCATIDType.SpatialNotifiers); }
        public static void UnregisterJTXCustomStep(string strRegKey) { Unregister(strRegKey, JTXCATIDType.CustomSteps); }
        public static void UnregisterSpatialNotifierEditor(string strRegKey) { Unregister(strRegKey, JTXCATIDType.SpatialNotifierEditors); }
        public static void UnregisterSpatialNotifier(string strRegKey) { Unregister(strRegKey, JTXCATIDType.SpatialNotifiers); }

        /// <summary>
        /// strRegKey is the class key that COM registration hands in (HKEY_CLASSES_ROOT\CLSID\{guid}); the class is
        /// marked as implementing the category under it.
        /// </summary>
        private static void Register(string strRegKey, JTXCATIDType eCATID)
        {
            using (RegistryKey key = Registry.ClassesRoot.CreateSubKey(ClassKey(strRegKey) + @"\Implemented Categories\" + GetJTXCATIDString(eCATID)))
            {
            }
        }

        private static void Unregister(string strRegKey, JTXCATIDType eCATID)
        {
            Registry.ClassesRoot.DeleteSubKey(ClassKey(strRegKey) + @"\Implemented Categories\" + GetJTXCATIDString(eCATID), false);
        }

        private static string ClassKey(string strRegKey)
        {
            const string root = "HKEY_CLASSES_ROOT\\";
            return strRegKey.StartsWith(root, StringComparison.OrdinalIgnoreCase) ? strRegKey.Substring(root.Length) : strRegKey;
        }

        public static string GetJTXCATIDString(JTXCATIDType eCATID)
        {
            return s_catids[(int)eCATID];
        }

        private static object GetMachineSetting(string strName)
        {
            using (RegistryKey key = Registry.LocalMachine.OpenSubKey(Constants.LOCALMACHINE_JTX_KEY))
                return key?.GetValue(strName);
        }

        /// <summary>A folder setting with its environment variables expanded; empty when it is not set.</summary>
        private static string GetMachineFolder(string strName)
        {
            return Environment.ExpandEnvironmentVariables(GetMachineSetting(strName) as string ?? "");
        }

        public static string GetJTXInstallDirectory() { return GetMachineFolder(Constants.INSTALLDIR_KEY); }
        public static string GetJTXConnectionDirectory() { return GetMachineFolder(Constants.CONNPATH_KEY); }
        public static string GetJTXJobsDirectory() { return GetMachineFolder(Constants.JOBSPATH_KEY); }
        public static string GetJTXPackagesDirectory() { return GetMachineFolder(Constants.PACKAGESPATH_KEY); }

        /// <summary>
        /// The UI configuration file jtxuiconfig.xml in the install folder's bin folder, which holds the programs; in
        /// the program's own folder when no install folder is set.
        /// </summary>
        public static string GetJTXConfigFilePath()
        {
            string strInstall = GetJTXInstallDirectory();
            string strBin = strInstall.Length == 0 ? AppDomain.CurrentDomain.BaseDirectory : Path.Combine(strInstall, "bin");
            return Path.Combine(strBin, "jtxuiconfig.xml");
        }

        /// <summary>The log level 0-5; 0 (no logging) when it is not set.</summary>
        public static int GetJTXLogLevel()
        {
            object value = GetMachineSetting(Constants.LOGLEVEL_KEY);
            return value == null ? 0 : Convert.ToInt32(value);
        }

        /// <summary>HKCU\CURRENT_USER_JTX_KEY, value SHOW_INFRACUSTOMIZE_KEY: 1 shows the toolbar customizing.</summary>
        public static bool GetShowInfragisticsCustomize()
        {
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(Constants.CURRENT_USER_JTX_KEY))
                return Convert.ToInt32(key?.GetValue(Constants.SHOW_INFRACUSTOMIZE_KEY) ?? 0) == 1;
        }

        /// <summary>
        /// Copies the connection files kept in the user's application-data folder (%APPDATA%\APPDATA_FOLDER) into the
        /// connection folder, replacing older copies there. Runs before a new connection file is registered, so that
        /// file is not overwritten by an old one of the same name.
        /// </summary>
        public static void CopyExistingConnectionFiles()
        {
            string source = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), Constants.APPDATA_FOLDER);
            string target = GetJTXConnectionDirectory();
            if (target.Length == 0 || !Directory.Exists(source))
                return;
            Directory.CreateDirectory(target);
            foreach (string file in Directory.GetFiles(source, "*.jtc"))
            {
                string copy = Path.Combine(target, Path.GetFileName(file));
                if (!File.Exists(copy) || File.GetLastWriteTimeUtc(copy) < File.GetLastWriteTimeUtc(file))
                    File.Copy(file, copy, true);
            }
        }

        /// <summary>
        /// Keeps the user's culture for dates and texts but formats and parses numbers the invariant way, so values
        /// written to the database and to files read back the same on every machine.
        /// </summary>
        public static void SetLocale()
        {
            CultureInfo culture = (CultureInfo)Thread.CurrentThread.CurrentCulture.Clone();
            culture.NumberFormat = CultureInfo.InvariantCulture.NumberFormat;
            Thread.CurrentThread.CurrentCulture = culture;
        }

        /// <summary>Opens the help file HELPCHM_NAME from the install folder's help folder.</summary>
        public static void InvokeHelp()
        {
            string strHelp = Path.Combine(Path.Combine(GetJTXInstallDirectory(), Constants.PATH_TO_HELP), Constants.HELPCHM_NAME);
            Help.ShowHelp(null, strHelp);
        }

        /// <summary>
        /// ESRI_SOFTWARE_CLASS in the environment, else the licence manager's setting, names the product:
        /// Viewer (Basic), Editor (Standard) or Professional (Advanced); Basic when neither is set.
        /// </summary>
        public static esriLicenseProductCode GetDefaultProductCode()
        {
            string strClass = Environment.GetEnvironmentVariable(Constants.EnvESRISoftwareClass);
            if (string.IsNullOrEmpty(strClass))
            {
                using (RegistryKey key = Registry.LocalMachine.OpenSubKey(LICENSE_KEY))
                    strClass = key?.GetValue(LICENSE_SOFTWARE_CLASS) as string;
            }
            switch ((strClass ?? "").ToUpperInvariant())
            {
                case "PROFESSIONAL": return esriLicenseProductCode.esriLicenseProductCodeAdvanced;
                case "EDITOR": return esriLicenseProductCode.esriLicenseProductCodeStandard;
                default: return esriLicenseProductCode.esriLicenseProductCodeBasic;
            }
        }

        /// <summary>True inside the server's object container process, where no one can be prompted.</summary>
        public static bool IsServer()
        {
            return System.Diagnostics.Process.GetCurrentProcess().ProcessName.StartsWith("ArcSOC", StringComparison.OrdinalIgnoreCase);
        }

        public static string SaveJobMXD(int jobID)
        {
            return SaveJobMXD(new JTXDatabaseManagerClass().GetActiveDatabase(false), jobID);
        }

        /// <summary>Writes the job's map document to the jobs folder as &lt;jobID&gt;.mxd and returns its path.</summary>
        public static string SaveJobMXD(IJTXDatabase ipDatabase, int jobID)
        {
            IJTXJob ipJob = ipDatabase.JobManager.GetJob(jobID);
            string strFile = Path.Combine(GetJTXJobsDirectory(), jobID + ".mxd");
            ipJob.RetrieveJobMXD(strFile);
            return strFile;
        }

        public static void AddAttachmentToJob(int jobID, string strFile, jtxFileStorageType eStorageType)
        {
            AddAttachmentToJob(new JTXDatabaseManagerClass().GetActiveDatabase(false), jobID, strFile, eStorageType);
        }

        /// <summary>Attaches the file to the job and records it in the job's history.</summary>
        public static void AddAttachmentToJob(IJTXDatabase ipDatabase, int jobID, string strFile, jtxFileStorageType eStorageType)
        {
            IJTXJob ipJob = ipDatabase.JobManager.GetJob(jobID);
            ipJob.AddAttachment(strFile, eStorageType, "");
            IJTXActivityType ipActivity = ipDatabase.ConfigurationManager.GetActivityType(Constants.ACTTYPE_ADD_ATTACHMENT);
            if (ipActivity != null)
                ipJob.LogJobAction(ipActivity, null, Path.GetFileName(strFile));
        }

        /// <summary>Sends the notification of the given type for the job when that type has subscribers.</summary>
        public static void SendNotification(string strType, IJTXDatabase ipDatabase, IJTXJob ipJob, IPropertySet ipOverrides)
        {
            IJTXNotificationType ipType = (ipDatabase.ConfigurationManager as IJTXNotificationConfiguration)?.GetNotificationType(strType);
            if (ipType == null || ipType.Subscribers.Length == 0)
                return;
            IJTXNotificationManager ipManager = ipDatabase.NotificationManager;
            ipManager.Send(ipManager.GetNotification(strType, ipJob, ipOverrides), null);
        }

        private static readonly string[] s_jobTypeStates = { Constants.JOBTYPE_STATE_DRAFT, Constants.JOBTYPE_STATE_ACTIVE, Constants.JOBTYPE_STATE_RETIRED };

        public static string JobTypeStateToString(jtxJobTypeState eJobTypeState)
        {
            return s_jobTypeStates[(int)eJobTypeState];
        }

        public static jtxJobTypeState JobTypeStateFromString(string strState)
        {
            int i = System.Array.FindIndex(s_jobTypeStates, s => s.Equals(strState, StringComparison.OrdinalIgnoreCase));
            if (i < 0)
                throw new ArgumentException("Unknown job type state " + strState);
            return (jtxJobTypeState)i;
        }

        public static string ExecutionTypeToString(jtxExecutionType eExecutionType)
        {
            switch (eExecutionType)
            {
                case jtxExecutionType.jtxExecProgram: return "Executable";
                case jtxExecutionType.jtxExecCustomStep: return "Custom Step";
                case jtxExecutionType.jtxExecLaunchURL: return "Launch URL";
                case jtxExecutionType.jtxExecProcedure: return "Procedural";
                case jtxExecutionType.jtxExecAskQuestion: return "Question";
                default: return "Open File";
            }
        }

        public static string StepTypePlatformToString(jtxStepTypePlatform ePlatform)
        {
            switch (ePlatform)
            {
                case jtxStepTypePlatform.jtxPlatformDesktop: return "Desktop";
                case jtxStepTypePlatform.jtxPlatformServer: return "Server";
                default: return "Desktop and Server";
            }
        }

        /// <summary>Drops the characters that XML does not allow, keeping the markup.</summary>
        public static void MakeStringXMLSafe(StringBuilder strXML)
        {
            string s = strXML.ToString();
            strXML.Clear();
            GetXMLSafeString(strXML, new StringReader(s));
        }

        /// <summary>Reads the text and appends it without the characters that XML does not allow.</summary>
        public static void GetXMLSafeString(StringBuilder strXMLBuilder, TextReader pTextReader)
        {
            string s = pTextReader.ReadToEnd();
            for (int i = 0; i < s.Length; i++)
            {
                if (char.IsHighSurrogate(s[i]) && i + 1 < s.Length && char.IsLowSurrogate(s[i + 1]))
                    strXMLBuilder.Append(s[i]).Append(s[++i]);
                else if (XmlConvert.IsXmlChar(s[i]))
                    strXMLBuilder.Append(s[i]);
            }
        }

        private static esriConnectionDBMS GetDBMS(IWorkspace ipWorkspace)
        {
            return ipWorkspace is IDatabaseConnectionInfo2 info ? info.ConnectionDBMS : esriConnectionDBMS.esriDBMS_Unknown;
        }

        /// <summary>A date as an SQL literal of the workspace's database.</summary>
        public static string GenerateDBMSDate(IWorkspace ipWorkspace, DateTime dtValue)
        {
            return GenerateDBMSDate(ipWorkspace, dtValue.ToString(Constants.QUERY_SHORT_DATE_FORMAT + " " + Constants.QUERY_SHORT_TIME_FORMAT, CultureInfo.InvariantCulture));
        }

        /// <summary>A date given as text (a date or a date token) as an SQL literal of the workspace's database.</summary>
        public static string GenerateDBMSDate(IWorkspace ipWorkspace, string strDate)
        {
            switch (GetDBMS(ipWorkspace))
            {
                case esriConnectionDBMS.esriDBMS_Oracle:
                    return string.Format("TO_DATE('{0}', '{1}')", strDate, Constants.OracleDateFormatString);
                case esriConnectionDBMS.esriDBMS_Informix:
                case esriConnectionDBMS.esriDBMS_DB2:
                    return "date('" + strDate + "')";
                case esriConnectionDBMS.esriDBMS_SQLServer:
                case esriConnectionDBMS.esriDBMS_PostgreSQL:
                    return "'" + strDate + "'";
                default:
                    // File and personal geodatabases
                    return "date '" + strDate + "'";
            }
        }

        /// <summary>
        /// Reads back a date literal written by GenerateDBMSDate (or a plain date text); with bFullFormat false only
        /// the date part is kept.
        /// </summary>
        public static DateTime GenerateDateString(IWorkspace ipWorkspace, string strDBMSDateTime, bool bFullFormat)
        {
            string s = strDBMSDateTime.Trim();
            int first = s.IndexOf('\'');
            if (first >= 0)
                s = s.Substring(first + 1, s.IndexOf('\'', first + 1) - first - 1);
            DateTime dt = DateTime.Parse(s, CultureInfo.InvariantCulture);
            return bFullFormat ? dt : dt.Date;
        }

        /// <summary>The start of a string literal in the workspace's SQL: N' (Unicode) on SQL Server, else '.</summary>
        public static string GetLiteralMarker(IWorkspace ipWS)
        {
            return GetDBMS(ipWS) == esriConnectionDBMS.esriDBMS_SQLServer ? "N'" : "'";
        }

        /// <summary>
        /// Checks an existing field against the expected one. The type must match and a text field must be at least
        /// as long; otherwise the field cannot be upgraded in place and false is returned (reported when asked).
        /// </summary>
        public static bool UpgradeTableField(IWorkspace ipWorkspace, ITable ipTable, IField ipExpectedField, IField ipExistingField, bool bReportErrors)
        {
            bool ok = ipExistingField.Type == ipExpectedField.Type &&
                      (ipExpectedField.Type != esriFieldType.esriFieldTypeString || ipExistingField.Length >= ipExpectedField.Length);
            if (!ok && bReportErrors)
                MessageBox.Show(string.Format("The field {0} does not match the expected type or length and cannot be upgraded.", ipExistingField.Name),
                    "Upgrade Table", MessageBoxButtons.OK, MessageBoxIcon.Warning);
            return ok;
        }

        /// <summary>Adds the expected fields that the table lacks and checks the ones it has.</summary>
        public static void UpgradeTable(IWorkspace ipWorkspace, ITable ipTable, IFields ipExpectedFields)
        {
            for (int i = 0; i < ipExpectedFields.FieldCount; i++)
            {
                IField ipField = ipExpectedFields.get_Field(i);
                int index = ipTable.FindField(ipField.Name);
                if (index < 0)
                    ipTable.AddField(ipField);
                else
                    UpgradeTableField(ipWorkspace, ipTable, ipField, ipTable.Fields.get_Field(index), true);
            }
        }

        public static byte[] Encrypt(byte[] clearData, byte[] Key, byte[] IV)
        {
            using (Rijndael alg = Rijndael.Create())
                return alg.CreateEncryptor(Key, IV).TransformFinalBlock(clearData, 0, clearData.Length);
        }

        public static byte[] Decrypt(byte[] cipherData, byte[] Key, byte[] IV)
        {
            using (Rijndael alg = Rijndael.Create())
                return alg.CreateDecryptor(Key, IV).TransformFinalBlock(cipherData, 0, cipherData.Length);
        }

        // The key and IV of the password forms come from the password.
        private static Rfc2898DeriveBytes DeriveBytes(string Password)
        {
            return new Rfc2898DeriveBytes(Password, Encoding.UTF8.GetBytes("JTXCommonUtilities"));
        }

        public static string Encrypt(string clearText, string Password)
        {
            Rfc2898DeriveBytes pdb = DeriveBytes(Password);
            return Convert.ToBase64String(Encrypt(Encoding.Unicode.GetBytes(clearText), pdb.GetBytes(32), pdb.GetBytes(16)));
        }

        public static string Decrypt(string cipherText, string Password)
        {
            Rfc2898DeriveBytes pdb = DeriveBytes(Password);
            return Encoding.Unicode.GetString(Decrypt(Convert.FromBase64String(cipherText), pdb.GetBytes(32), pdb.GetBytes(16)));
        }

        /// <summary>
        /// Keeps the stored connection properties (PROPERTY_STORED_PROPS) for the database in the user's settings,
        /// the password encrypted.
        /// </summary>
        public static void StoreConnProp(IPropertySet pProps, IJTXDatabase pDB)
        {
            using (RegistryKey key = Registry.CurrentUser.CreateSubKey(ConnPropsKey(pDB)))
            {
                foreach (string name in Constants.PROPERTY_STORED_PROPS)
                {
                    object value = null;
                    try { value = pProps.GetProperty(name); } catch (Exception) { }
                    if (value == null)
                        continue;
                    string text = value.ToString();
                    key.SetValue(name, name == Constants.PROPERTY_PASSWORD ? Encrypt(text, pDB.Alias) : text);
                }
            }
        }

        public static IPropertySet RetrieveConnProps(IJTXDatabase pDB)
        {
            IPropertySet pProps = new PropertySetClass();
            using (RegistryKey key = Registry.CurrentUser.OpenSubKey(ConnPropsKey(pDB)))
            {
                if (key == null)
                    return pProps;
                foreach (string name in key.GetValueNames())
                {
                    string text = (string)key.GetValue(name);
                    pProps.SetProperty(name, name == Constants.PROPERTY_PASSWORD ? Decrypt(text, pDB.Alias) : text);
                }
            }
            return pProps;
        }

        private static string ConnPropsKey(IJTXDatabase pDB)
        {
            return Constants.CURRENT_USER_JTX_KEY + @"\Connections\" + pDB.Alias;
        }
    }
}
