/*
 * Groups system helpers for Job Tracking code. File, property-set, field-type and
 * component-category calls forward to ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities, while
 * toolbar-command creation and portal sign-in are done here. GetCOMToolbarItem creates a COM
 * object by CLSID or ProgID, and GetDotNetToolbarItem loads a class through ReflectionUtilities;
 * both return the result as ICommand or null. GetUsernameAndToken reads the current ArcGIS single
 * sign-on token and may show a login prompt. It uses a static flag shared by all callers, so the
 * prompt is offered at most once unless forced.
 */
using System;
using System.Drawing;
using System.Collections.Generic;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.JTX;
using Microsoft.Win32;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.JTX.Utilities
{
    /// <summary>
    /// Default System Utilities
    /// </summary>
    public static class SystemUtilities
    {
        public static void OpenFileUsingOpenWithDialog(string file)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.OpenFileUsingOpenWithDialog(file);
        }
        public static Dictionary<string, string> PropertySetToDictionary(IPropertySet propSet)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.PropertySetToDictionary(propSet);
        }
        public static Bitmap LoadFileIcon(string strFilePath)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.LoadFileIcon(strFilePath);
        }
        /// <summary>
        /// retVal is passed by ref so the converted value reaches the caller, while the bool result
        /// comes from the common library.
        /// </summary>
        public static bool ConvertTextToValue(string strText, esriFieldType fieldType, ref object retVal)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.ConvertTextToValue(strText, fieldType, ref retVal);
        }
        public static System.Type TypeFromFieldType(esriFieldType eFieldType)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.TypeFromFieldType(eFieldType);
        }
        /// <summary>
        /// Tries strClassID as a GUID first. A string that is not a GUID makes new Guid throw, and
        /// any failure in that attempt falls back to treating the string as a ProgID; an exception
        /// from the fallback is not caught.
        /// </summary>
        public static ESRI.ArcGIS.esriSystem.ICommand GetCOMToolbarItem(string strClassID)
        {
            object pObj = null;

            try
            {
                pObj = Activator.CreateInstance(Type.GetTypeFromCLSID(new Guid(strClassID)));
            }
            catch
            {
                pObj = Activator.CreateInstance(Type.GetTypeFromProgID(strClassID));
            }

            if (pObj == null)
                return null;

            // Returns null when the created object does not implement ICommand.
            return pObj as ESRI.ArcGIS.esriSystem.ICommand;
        }
        public static ESRI.ArcGIS.esriSystem.ICommand GetDotNetToolbarItem(string assembly, string className)
        {
            object pObj = ReflectionUtilities.LoadAssemblyFromFile(assembly, className);
            if (pObj == null)
                return null;

            return pObj as ESRI.ArcGIS.esriSystem.ICommand;
        }
        public static void CreateComponentCategory(string strName, UID uid)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.CreateComponentCategory(strName, uid);
        }
        public static string GetTemporaryFileLocation(string strFile, string strNewExtension)
        {
            return ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.GetTemporaryFileLocation(strFile, strNewExtension);
        }
        public static void ChangeEnvironmentVariable(string envvar, object value)
        {
            ESRI.ArcGIS.JTX.CommonUtilities.SystemUtilities.ChangeEnvironmentVariable(envvar, value);
        }

        /// <summary>
        /// Shared by all callers and never reset here, so once it is set the overload without
        /// bForceTryLogin will not show the login prompt again.
        /// </summary>
        static bool m_bAlreadyTriedLogin = false;
        public static bool GetUsernameAndToken(ref string username, ref string token, int hParentHWND)
        {
            return SystemUtilities.GetUsernameAndToken(ref username, ref token, hParentHWND, false);
        }
        /// <summary>
        /// Returns true exactly when token ends up non-empty. Both username and token are in/out,
        /// filled from the current session or from an interactive login.
        /// </summary>
        public static bool GetUsernameAndToken(ref string username, ref string token, int hParentHWND, bool bForceTryLogin)
        {
            ESRI.ArcGIS.SystemUI.IArcGISSingleSignon pSSO = new ESRI.ArcGIS.SystemUI.ArcGISSingleSignonClass();
            string strPortal = "";
            int iPort = 20160;

            try
            {
                // Errors while reading the current session are ignored; the empty token or
                // username that results leads to the login path below.
                pSSO.GetCurrentToken(ref token, ref strPortal, ref iPort, ref username);
            }
            catch { }

            //if logged into to the SSO then we don't need to attempt to get a new token
            if (String.IsNullOrEmpty(token) || string.IsNullOrEmpty(username))
            {
                // An interactive login happens only when no complete session exists and either the
                // caller forces it or the shared flag is still false.
                if (bForceTryLogin || !m_bAlreadyTriedLogin)
                {
                    m_bAlreadyTriedLogin = true;
                    string strPortalName = "";
                    try
                    {
                        ESRI.ArcGIS.SystemUI.IArcGISPortal pp = new ESRI.ArcGIS.SystemUI.ArcGISSingleSignonClass();
                        // The portal name is read only to fill the error message shown if GetToken
                        // fails.
                        strPortalName = pp.Name;

                        pSSO.GetToken(hParentHWND, ref token, ref strPortal, ref iPort, ref username);
                    }
                    catch (Exception ex)
                    {
                        // -2147467259 is E_FAIL (0x80004005) and gets no message box. A non-COM
                        // exception always gets the message box.
                        COMException comEx = ex as COMException;
                        if (comEx == null || comEx.ErrorCode != -2147467259)
                            MessageBox.Show(string.Format(Properties.Resources.UnableToConnectAGOL, strPortalName), Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Stop);
                    }
                }
            }

            // Set even when the existing session already held a token, so a later call that finds
            // no session still skips the prompt unless forced.
            m_bAlreadyTriedLogin = true;

            return !string.IsNullOrEmpty(token);
        }

    }
}
