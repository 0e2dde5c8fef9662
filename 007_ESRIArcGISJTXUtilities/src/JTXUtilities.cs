/*
 * Exposes Job Tracking utilities through a static facade in this namespace. Nearly every method
 * passes its arguments unchanged to the same-named member of
 * ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities and returns its result, so behavior, defaults and
 * exceptions come from that library. The exception is SetExtensionState, which finds an ArcGIS
 * extension by CLSID, switches its state and records the new state in the current user's registry.
 * Other classes here depend on this facade: TAMUtilities.SetTAMExtensionState calls
 * SetExtensionState, and MXDUtilities.SaveMXD calls IsServer to decide whether to prompt. No state
 * is kept between calls.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Default Utilities
    /// </summary>
    public static class JTXUtilities
    {
        /// <summary>
        /// Mirrors the common library's category enum by number, because GetJTXCATIDString converts
        /// through the underlying integer. CustomSteps 0, JobCallbacks 1, SpatialNotifiers 2 and
        /// SpatialNotifierEditors 3 must stay aligned with the common enum, since reordering or
        /// inserting a member here would select a different category there.
        /// </summary>
        public enum JTXCATIDType
        {
            CustomSteps = 0,
            JobCallbacks,
            SpatialNotifiers,
            SpatialNotifierEditors
        }

        /// <summary>
        /// Register and Unregister methods come in pairs by component kind (custom step, spatial
        /// notifier editor, spatial notifier), and each passes the registration key string through
        /// unchanged.
        /// </summary>
        public static void RegisterJTXCustomStep(string strRegKey)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.RegisterJTXCustomStep(strRegKey);
        }
        public static void RegisterSpatialNotifierEditor(string strRegKey)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.RegisterSpatialNotifierEditor(strRegKey);
        }
        public static void RegisterSpatialNotifier(string strRegKey)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.RegisterSpatialNotifier(strRegKey);
        }

        public static void UnregisterJTXCustomStep(string strRegKey)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.UnregisterJTXCustomStep(strRegKey);
        }
        public static void UnregisterSpatialNotifierEditor(string strRegKey)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.UnregisterSpatialNotifierEditor(strRegKey);
        }
        public static void UnregisterSpatialNotifier(string strRegKey)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.UnregisterSpatialNotifier(strRegKey);
        }

        /// <summary>
        /// The cast reinterprets eCATID by its integer value, not by name; for example,
        /// JobCallbacks (1) becomes whichever common enum member has value 1.
        /// </summary>
        public static string GetJTXCATIDString(JTXCATIDType eCATID)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXCATIDString((ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.JTXCATIDType)eCATID);
        }
        public static string GetJTXInstallDirectory()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXInstallDirectory();
        }
        public static string GetJTXConfigFilePath()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXConfigFilePath();
        }
        public static string GetJTXConnectionDirectory()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXConnectionDirectory();
        }
        public static string GetJTXJobsDirectory()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXJobsDirectory();
        }
        public static string GetJTXPackagesDirectory()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXPackagesDirectory();
        }
        /// <summary>
        /// This overload leaves the choice of database to the common library, while the next
        /// overload lets the caller pass one explicitly; both return the string produced there.
        /// </summary>
        public static string SaveJobMXD(int jobID)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.SaveJobMXD(jobID);
        }

        public static string SaveJobMXD(IJTXDatabase ipDatabase, int jobID)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.SaveJobMXD(ipDatabase, jobID);
        }
        /// <summary>
        /// Same pairing as SaveJobMXD: one overload without a database and one taking an
        /// IJTXDatabase, with strFile and eStorageType passed through unchanged.
        /// </summary>
        public static void AddAttachmentToJob(int jobID, string strFile, jtxFileStorageType eStorageType)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.AddAttachmentToJob(jobID, strFile, eStorageType);
        }
        public static void AddAttachmentToJob(IJTXDatabase ipDatabase, int jobID, string strFile, jtxFileStorageType eStorageType)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.AddAttachmentToJob(ipDatabase, jobID, strFile, eStorageType);
        }
        public static void SendNotification(string strType, IJTXDatabase ipDatabase, IJTXJob ipJob, ESRI.ArcGIS.esriSystem.IPropertySet ipOverrides)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.SendNotification(strType, ipDatabase, ipJob, ipOverrides);
        }
        public static string JobTypeStateToString(jtxJobTypeState eJobTypeState)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.JobTypeStateToString(eJobTypeState);
        }
        public static jtxJobTypeState JobTypeStateFromString(string strState)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.JobTypeStateFromString(strState);
        }
        /// <summary>
        /// Works on the caller's StringBuilder, so any change the common library makes is visible
        /// through strXML after the call.
        /// </summary>
        public static void MakeStringXMLSafe(System.Text.StringBuilder strXML)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.MakeStringXMLSafe(strXML);
        }
        public static void GetXMLSafeString(System.Text.StringBuilder strXMLBuilder, System.IO.TextReader pTextReader)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetXMLSafeString(strXMLBuilder, pTextReader);
        }
        public static string GenerateDBMSDate(ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, DateTime dtValue)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GenerateDBMSDate(ipWorkspace, dtValue);
        }
        public static DateTime GenerateDateString(ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, string strDBMSDateTime, bool bFullFormat)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GenerateDateString(ipWorkspace, strDBMSDateTime, bFullFormat);
        }

        public static bool GetShowInfragisticsCustomize()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetShowInfragisticsCustomize();
        }
        /// <summary>
        /// Returns the common library's bool, and bReportErrors is only passed through; the wrapper
        /// adds no reporting of its own.
        /// </summary>
        public static bool UpgradeTableField(ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, ESRI.ArcGIS.Geodatabase.ITable ipTable, ESRI.ArcGIS.Geodatabase.IField ipExpectedField, ESRI.ArcGIS.Geodatabase.IField ipExistingField, bool bReportErrors)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.UpgradeTableField(ipWorkspace, ipTable, ipExpectedField, ipExistingField, bReportErrors);
        }
        public static void UpgradeTable(ESRI.ArcGIS.Geodatabase.IWorkspace ipWorkspace, ESRI.ArcGIS.Geodatabase.ITable ipTable, ESRI.ArcGIS.Geodatabase.IFields ipExpectedFields)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.UpgradeTable(ipWorkspace, ipTable, ipExpectedFields);
        }

        /// <summary>
        /// Encrypt and Decrypt each have a byte-array overload taking Key and IV and a string
        /// overload taking a password, and each forwards to the matching common overload.
        /// </summary>
        public static byte[] Encrypt(byte[] clearData, byte[] Key, byte[] IV)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.Encrypt(clearData, Key, IV);
        }
        public static string Encrypt(string clearText, string Password)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.Encrypt(clearText, Password);
        }
        public static byte[] Decrypt(byte[] cipherData, byte[] Key, byte[] IV)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.Decrypt(cipherData, Key, IV);
        }
        public static string Decrypt(string cipherText, string Password)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.Decrypt(cipherText, Password);
        }

        public static string ExecutionTypeToString(jtxExecutionType jtxExecutionType)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.ExecutionTypeToString(jtxExecutionType);
        }
        public static string StepTypePlatformToString(jtxStepTypePlatform jtxStepTypePlatform)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.StepTypePlatformToString(jtxStepTypePlatform);
        }

        public static ESRI.ArcGIS.esriSystem.esriLicenseProductCode GetDefaultProductCode()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetDefaultProductCode();
        }
        /// <summary>
        /// Returns true only when this call changed the extension's state, and false when the
        /// extension already had the requested state. Throws when no extension matches strCLSID or
        /// when the new state does not stick after assignment.
        /// </summary>
        public static bool SetExtensionState(ESRI.ArcGIS.Framework.IApplication pApp, string strCLSID, ESRI.ArcGIS.esriSystem.esriExtensionState state)
        {
            // The CLSID string is wrapped in a UID because FindExtensionByCLSID looks extensions
            // up by UID.
            ESRI.ArcGIS.esriSystem.UID uid = new ESRI.ArcGIS.esriSystem.UIDClass();
            uid.Value = strCLSID;

            // The as-cast yields null both when no extension is found and when the one found does
            // not support IExtensionConfig, and both cases throw the same resource message.
            ESRI.ArcGIS.esriSystem.IExtensionConfig extConfig = pApp.FindExtensionByCLSID(uid) as ESRI.ArcGIS.esriSystem.IExtensionConfig;
            if (extConfig == null)
                throw new Exception(Properties.Resources.ErrorExtState);

            if (extConfig.State != state)
            {
                extConfig.State = state;
                // Reads State back after setting it, since the assignment can leave the extension
                // unchanged; the registry is written only once the new state is confirmed.
                if (extConfig.State != state)
                    throw new Exception(Properties.Resources.ErrorExtState);

                try
                {
                    // The registry update is best-effort: a missing key (OpenSubKey returns null)
                    // or a failed write is swallowed by the empty catch, and the method still
                    // returns true.
                    using (Microsoft.Win32.RegistryKey key = Microsoft.Win32.Registry.CurrentUser.OpenSubKey(Properties.Resources.RegExtensions, true))
                    {
                        // Stores 1 for esriESEnabled and 2 for any other state, with the CLSID
                        // string as the value name.
                        key.SetValue(strCLSID, (state == ESRI.ArcGIS.esriSystem.esriExtensionState.esriESEnabled) ? 1 : 2);
                        key.Close();
                    }
                }
                catch
                {
                }

                return true;
            }

            return false;
        }

        public static int GetJTXLogLevel()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetJTXLogLevel();
        }
        public static void StoreConnProp(ESRI.ArcGIS.esriSystem.IPropertySet pProps, IJTXDatabase pDB)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.StoreConnProp(pProps, pDB);
        }
        public static ESRI.ArcGIS.esriSystem.IPropertySet RetrieveConnProps(IJTXDatabase pDB)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.RetrieveConnProps(pDB);
        }
        public static void SetLocale()
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.SetLocale();
        }
        public static void InvokeHelp()
        {
            ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.InvokeHelp();
        }
        public static string GetLiteralMarker(ESRI.ArcGIS.Geodatabase.IWorkspace ipWS)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.GetLiteralMarker(ipWS);
        }
        public static bool IsServer()
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.JTXUtilities.IsServer();
        }
    }
}
