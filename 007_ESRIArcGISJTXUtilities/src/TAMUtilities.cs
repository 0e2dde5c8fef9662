/*
 * Drives the Task Assistant add-in without a compile-time reference to it. Each method gets the
 * add-in's dockable-window assembly through TAMInstanceManager, builds its
 * TaskAssistantDockWinHelper for the running application by reflection, and calls members on it by
 * interface name. History can be read as one string or as a list, saved to a job as an attachment,
 * or logged entry by entry into job history. WaitUntilTALoaded lets a caller block until the
 * add-in is initialized before making such calls. The extension itself is looked up, or switched
 * on or off through JTXUtilities.SetExtensionState, by a fixed CLSID.
 */
using System;
using System.Windows.Forms;
using System.Collections.Specialized;
using System.IO;

using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using Microsoft.Win32;

using ESRI.ArcGIS.Framework;
using System.Threading;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Task Assistant utilities
    /// </summary>
    public static class TAMUtilities
    {
        /// <summary>
        /// Extension CLSID shared by SetTAMExtensionState and GetTAMExtension.
        /// </summary>
        private const string TAM_EXT_CLSID = "{A9B14990-7D97-4fd6-9717-7017700F386E}";
        // WaitUntilTALoaded polls every 500 ms, so this gives up after 30 seconds.
        private const int TA_LOAD_POLLS = 60;

        /// <summary>
        /// Reads InstallDir under a local-machine key named in the resources. The key must exist,
        /// because OpenSubKey returns null otherwise and the GetValue call then throws. Doubled
        /// backslashes in the stored value are collapsed to single ones.
        /// </summary>
        public static string GetTAMInstallPath()
        {
            Object key = Registry.LocalMachine.OpenSubKey(Properties.Resources.RegTAMInstall).GetValue("InstallDir");
            return key.ToString().Replace("\\\\", "\\");
        }
        public static string GetTAMBinPath()
        {
            return Path.Combine(TAMUtilities.GetTAMInstallPath(), "bin");
        }

        /// <summary>
        /// Returns an empty string only when no helper object is built; otherwise it returns the
        /// history text or throws. Every failure, including the not-initialized exception thrown
        /// inside the try, is rethrown as a new exception whose message is the history-error
        /// resource followed by the original message.
        /// </summary>
        public static string GetTAHistory(ESRI.ArcGIS.Framework.IApplication app)
        {
            string strHistory = "";

            try
            {
                RuntimeAssembly assembly = TAMInstanceManager.GetInstance(TAMClassType.SDK_ARCMAP_DOCKABLEWINDOW);
                RuntimeAssembly tamArcMap = TAMInstanceManager.GetInstance(TAMClassType.SDK_ARCMAP);
                Type typTADWHelper = assembly.GetType("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinHelper");
                object oTADW = (typTADWHelper.GetConstructor(new Type[] { typeof(IApplication) })).Invoke(new object[] { app });

                if (oTADW != null)
                {
                    // IsTAInitialized is read through the ITaskAssistantHelper interface type,
                    // while the history itself comes from ITaskAssistantForm.
                    Type typ = typTADWHelper.GetInterface("ITaskAssistantHelper");
                    if ((bool)typ.GetProperty("IsTAInitialized").GetValue(oTADW, null))
                    {
                        strHistory = (string)typTADWHelper.GetInterface("ITaskAssistantForm").GetMethod("GetHistoryAsString").Invoke(oTADW, null);
                    }
                    else
                    {
                        throw new Exception(Properties.Resources.TAMNotInitialized);
                    }
                }
            }
            catch (Exception ex) { throw new Exception(Properties.Resources.TAMHistoryError + ": " + ex.Message); }
            return strHistory;
        }
        /// <summary>
        /// Same flow and error wrapping as GetTAHistory, but calls GetHistory and returns a
        /// StringCollection, whose entries StoreInJobHistory splits on semicolons.
        /// </summary>
        public static StringCollection GetTAHistoryCollection(ESRI.ArcGIS.Framework.IApplication app)
        {
            StringCollection strcHistory = null;

            try
            {
                RuntimeAssembly assembly = TAMInstanceManager.GetInstance(TAMClassType.SDK_ARCMAP_DOCKABLEWINDOW);
                RuntimeAssembly tamArcMap = TAMInstanceManager.GetInstance(TAMClassType.SDK_ARCMAP);
                Type typTADWHelper = assembly.GetType("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinHelper");
                object oTADW = (typTADWHelper.GetConstructor(new Type[] { typeof(IApplication) })).Invoke(new object[] { app });

                if (oTADW != null)
                {
                    Type typ = typTADWHelper.GetInterface("ITaskAssistantHelper");
                    if ((bool)typ.GetProperty("IsTAInitialized").GetValue(oTADW, null))
                    {
                        strcHistory = (StringCollection)typTADWHelper.GetInterface("ITaskAssistantForm").GetMethod("GetHistory").Invoke(oTADW, null);
                    }
                    else
                    {
                        throw new Exception(Properties.Resources.TAMNotInitialized);
                    }
                }
            }
            catch (Exception ex) { throw new Exception(Properties.Resources.TAMHistoryError + ": " + ex.Message); }
            return strcHistory;
        }

        /// <summary>
        /// Polls every 500 ms, blocking the calling thread until initialization finishes or 30
        /// seconds pass. False on failure or when Task Assistant is still not initialized.
        /// </summary>
        public static bool WaitUntilTALoaded(ESRI.ArcGIS.Framework.IApplication app)
        {
            try
            {
                RuntimeAssembly taDockableWindowAssem = TAMInstanceManager.GetInstance(TAMClassType.SDK_ARCMAP_DOCKABLEWINDOW);
                Type typTADWHelper = taDockableWindowAssem.GetType("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinHelper");

                object oTADW = (typTADWHelper.GetConstructor(new Type[] { typeof(IApplication) })).Invoke(new object[] { app });

                if (oTADW != null)
                {
                    Type typ = typTADWHelper.GetInterface("ITaskAssistantHelper");
                    // bLoaded stays true while still waiting and turns false on the first check
                    // that finds the add-in initialized, and the result negates it. For example,
                    // if the third check succeeds, two 500 ms sleeps have passed and the method
                    // returns true.
                    bool bLoaded = true;
                    int iPolls = 0;
                    // The post-increment test against TA_LOAD_POLLS allows at most 60 checks.
                    while (bLoaded && iPolls++ < TA_LOAD_POLLS)
                    {
                        if ((bool)typ.GetProperty("IsTAInitialized").GetValue(oTADW, null))
                        {
                            bLoaded = false;
                        }
                        else
                        {
                            Thread.Sleep(500);
                        }
                    }
                    return !bLoaded;
                }

            }
            catch (Exception)
            {
                return false;
            }
            return false;
        }

        /// <summary>
        /// Unlike the history readers, this method has no try block, so reflection failures and the
        /// not-initialized exception reach the caller unwrapped. An exception inside OpenWorkflow
        /// arrives wrapped in a TargetInvocationException by Invoke.
        /// </summary>
        public static void LoadTAWorkflow(ESRI.ArcGIS.Framework.IApplication app, string taWorkflowPath)
        {
            RuntimeAssembly taDockableWindowAssem = TAMInstanceManager.GetInstance(TAMClassType.SDK_ARCMAP_DOCKABLEWINDOW);
            Type typTADWHelper = taDockableWindowAssem.GetType("Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.TaskAssistantDockWinHelper");

            object oTADW = (typTADWHelper.GetConstructor(new Type[] { typeof(IApplication) })).Invoke(new object[] { app });

            if (oTADW != null)
            {
                Type typ = typTADWHelper.GetInterface("ITaskAssistantHelper");
                if ((bool)typ.GetProperty("IsTAInitialized").GetValue(oTADW, null))
                {
                    // OpenWorkflow is looked up on the fully qualified ITaskAssistantControl
                    // interface and receives taWorkflowPath as its single argument.
                    typTADWHelper.GetInterface("Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.ITaskAssistantControl").GetMethod("OpenWorkflow").Invoke(oTADW, new object[] { taWorkflowPath });
                }
                else
                {
                    throw new Exception(Properties.Resources.TAMNotInitialized);
                }
            }
        }

        /// <summary>
        /// Does nothing when the history text is empty, and exceptions from GetTAHistory propagate
        /// to the caller.
        /// </summary>
        public static void StoreAsAttachment(ESRI.ArcGIS.Framework.IApplication ipApp, IJTXJob pJob, IJTXConfiguration pJTXConfig)
        {
            string strTAMHistory = TAMUtilities.GetTAHistory(ipApp);
            if (String.IsNullOrEmpty(strTAMHistory))
                return;

            // The name holds year, month, day, hour, minute and the AM/PM designator, so it
            // changes once a minute.
            string strFile = "TAMHistory_" + DateTime.Now.ToString("yyyyMMdd_HHmmtt") + ".txt";
            // Writes into the folder named by the TMP environment variable.
            string tempFilePath = Path.Combine(System.Environment.GetEnvironmentVariable("TMP"), strFile);

            //Write history to file, add an attachment for the history using the file
            File.AppendAllText(tempFilePath, strTAMHistory);
            // The history is stored in the database, so the temporary file can be removed once the
            // attachment has been added.
            pJob.AddAttachment(tempFilePath, jtxFileStorageType.jtxStoreInDB, "Embedded");

            // The job action is logged only when an AddAttachment activity type is configured; the
            // attachment itself is added either way.
            IJTXActivityType ipJTXActivityType = pJTXConfig.GetActivityType("AddAttachment");
            IPropertySet ipFileNew = new PropertySetClass();
            ipFileNew.SetProperty("[ATTACHMENT]", "TAM History");

            if (ipJTXActivityType != null)
            {
                pJob.LogJobAction(ipJTXActivityType, ipFileNew, strFile);
            }
            //Cleanup the tempFile
            if (File.Exists(tempFilePath))
            {
                // The temporary file is deleted only when every earlier step has succeeded; an
                // exception before this point leaves it in place.
                File.Delete(tempFilePath);
            }
        }

        /// <summary>
        /// Logs one job history entry per Task Assistant history line. It prefers a TaskAssistant
        /// activity type, falls back to Comment, and throws when neither exists.
        /// </summary>
        public static void StoreInJobHistory(ESRI.ArcGIS.Framework.IApplication ipApp, IJTXJob pJob, IJTXConfiguration pJTXConfig)
        {
            //get task assitant history
            //Create job history entry for each workflow step's activity.

            StringCollection strcTAMHistory = TAMUtilities.GetTAHistoryCollection(ipApp);

            IJTXActivityType ipJTXActivityType = pJTXConfig.GetActivityType("TaskAssistant");
            if (ipJTXActivityType == null)
                ipJTXActivityType = pJTXConfig.GetActivityType("Comment");

            if (ipJTXActivityType == null)
                throw new Exception(Properties.Resources.UnableToFindActType);

            foreach (string str in strcTAMHistory)
            {
                char[] d = new char[] { ';' };
                // Each entry must split into at least three semicolon-separated fields, stored as
                // activity, user and date-time; any fields beyond the third are ignored.
                string[] strS = str.Split(d);
                IPropertySet ipProps = new PropertySetClass();
                ipProps.SetProperty("[TAActivity]", strS[0]);
                ipProps.SetProperty("[TAUser]", strS[1]);
                ipProps.SetProperty("[TADateTime]", strS[2]);
                pJob.LogJobAction(ipJTXActivityType, ipProps, "");
            }
        }

        /// <summary>
        /// Delegates to JTXUtilities.SetExtensionState, so it returns true only when the state
        /// actually changed and throws when the extension is absent.
        /// </summary>
        public static bool SetTAMExtensionState(ESRI.ArcGIS.Framework.IApplication pApp, ESRI.ArcGIS.esriSystem.esriExtensionState state)
        {
            return JTXUtilities.SetExtensionState(pApp, TAM_EXT_CLSID, state);
        }

        public static ESRI.ArcGIS.esriSystem.IExtension GetTAMExtension(ESRI.ArcGIS.Framework.IApplication pApp)
        {
            ESRI.ArcGIS.esriSystem.UID uid = new ESRI.ArcGIS.esriSystem.UIDClass();
            uid.Value = TAM_EXT_CLSID;

            // Returns whatever FindExtensionByCLSID finds for the Task Assistant CLSID, with no
            // null check made here.
            return pApp.FindExtensionByCLSID(uid);
        }
    }
}
