/*
 * Loads Task Assistant SDK assemblies on demand and reports whether Task Assistant is installed
 * and whether it is the designer product. GetInstance maps a TAMClassType to a DLL file name,
 * joins it with TAMUtilities.GetTAMBinPath, and caches the RuntimeAssembly returned by
 * ReflectionUtilities for each class type. Each boolean property reads the same HKLM registry key
 * on first use and keeps its answer for the rest of the process.
 */
using System;
using System.Collections.Generic;
using System.IO;
using Microsoft.Win32;

namespace ESRI.ArcGIS.JTX.Utilities
{
    public static class TAMInstanceManager
    {
        /// <summary>
        /// Created lazily inside the lock on the first GetInstance call; entries are never removed,
        /// so a loaded assembly is reused for later requests of the same class type.
        /// </summary>
        private static Dictionary<TAMClassType, RuntimeAssembly> m_instanceMap = null;
        /// <summary>
        /// Null means not yet checked; after the first read of IsTaskAssistantInstalled it holds
        /// the cached answer.
        /// </summary>
        private static bool? m_tamExists = null;
        private static bool? m_isDesigner = null;
        private static string mutex = "";

        private const string TAMDesignerProductType = "2";

        public static RuntimeAssembly GetInstance(TAMClassType classType)
        {
            // The lock covers both the lazy map creation and the check-then-add, so two callers
            // asking for the same type at once don't both call Add, which throws on a duplicate
            // key.
            lock (mutex)
            {
                if (m_instanceMap == null)
                    m_instanceMap = new Dictionary<TAMClassType, RuntimeAssembly>();

                if (!m_instanceMap.ContainsKey(classType))
                {
                    string tamBinaryFilePath = Path.Combine(TAMUtilities.GetTAMBinPath(), TAMClassTypeToString(classType));
                    // For example, SDK_STEPINFO resolves to the bin path joined with the StepInfo
                    // DLL name, and the loaded result is stored before being returned.
                    m_instanceMap.Add(classType, ReflectionUtilities.GetRuntimeAssembly(tamBinaryFilePath));
                }

                return m_instanceMap[classType];
            }
        }

        public static bool IsTaskAssistantInstalled
        {
            get
            {
                if (!m_tamExists.HasValue)
                {
                    try
                    {
                        // If the key is absent, OpenSubKey returns null and the following GetValue
                        // call throws, which the catch turns into false.
                        RegistryKey regKeyTAMInstall = Registry.LocalMachine.OpenSubKey(Properties.Resources.RegTAMInstall);
                        // Installed means the InstallDir value names a directory that exists at
                        // the time of the first read; the answer isn't rechecked later.
                        m_tamExists = System.IO.Directory.Exists((string)regKeyTAMInstall.GetValue("InstallDir"));
                    }
                    catch (Exception)
                    {
                        m_tamExists = false;
                    }
                }

                if (!m_tamExists.HasValue)
                    return false;

                return m_tamExists.Value;
            }
        }

        public static bool IsDesigner
        {
            get
            {
                if (!m_isDesigner.HasValue)
                {
                    try
                    {
                        RegistryKey regKeyTAMInstall = Registry.LocalMachine.OpenSubKey(Properties.Resources.RegTAMInstall);
                        // ProductType is compared as text, so a stored 2 matches whether it was
                        // written as a string or a number; a missing value makes ToString throw,
                        // which yields false.
                        m_isDesigner = (regKeyTAMInstall.GetValue("ProductType").ToString() == TAMDesignerProductType);
                    }
                    catch (Exception)
                    {
                        m_isDesigner = false;
                    }
                }

                if (!m_isDesigner.HasValue)
                    return false;

                return m_isDesigner.Value;
            }
        }

        private static string TAMClassTypeToString(TAMClassType classType)
        {
            switch (classType)
            {
                case TAMClassType.SDK_ARCGIS_COMMANDPARAMS:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.CommandParams.dll";
                case TAMClassType.SDK_ARCGIS_COMMON:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.ArcGIS.Common.dll";
                case TAMClassType.SDK_ARCMAP:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.dll";
                case TAMClassType.SDK_ARCMAP_DOCKABLEWINDOW:
                // DockableWindow and TaskAssistantHelper share one DLL but are separate cache
                // keys, so GetInstance calls GetRuntimeAssembly once per key.
                case TAMClassType.TaskAssistantHelper:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.DockableWindow.dll";
                case TAMClassType.SDK_ARCMAP_STEPEXECUTION:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.Arcmap.StepExecution.dll";
                case TAMClassType.SDK_STEPDESIGNER:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.StepDesigner.dll";
                case TAMClassType.SDK_STEPINFO:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.StepInfo.dll";
                case TAMClassType.SDK_TASKASSISTANTCONTROL:
                    return "Esri.Dorvito.Apps.TaskAssistantSDK.TaskAssistantControl.dll";
                default:
                    // Path.Combine with an empty second part returns the bin directory itself, and
                    // that is what GetInstance then passes on for an unlisted type.
                    return "";
            }
        }

    }

    /// <summary>
    /// Keys for GetInstance; TAMClassTypeToString maps each value to a DLL file name.
    /// </summary>
    public enum TAMClassType
    {
        SDK_ARCGIS_COMMANDPARAMS,
        SDK_ARCGIS_COMMON,
        SDK_ARCMAP,
        SDK_ARCMAP_DOCKABLEWINDOW,
        SDK_ARCMAP_STEPEXECUTION,
        SDK_STEPDESIGNER,
        SDK_STEPINFO,
        SDK_TASKASSISTANTCONTROL,
        TaskAssistantHelper,
    }
}
