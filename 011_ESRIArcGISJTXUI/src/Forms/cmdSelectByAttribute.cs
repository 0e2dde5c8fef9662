/*
 * Defines an ArcGIS command that, when registered for COM, adds its class to a component category
 * under its registry key, and at construction loads its icon and texts from embedded resources.
 * The host calls OnCreate with a hook. When that hook is a toolbar control whose buddy is a map
 * control, the map control is kept and decides whether the command is enabled. Clicking defers to
 * the base command.
 */
using System;
using System.Drawing;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using Microsoft.Win32;

using ESRI.ArcGIS.ADF.BaseClasses;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Controls;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// Summary description for cmdSelectByAttribute.
    /// </summary>
    [Guid("b18ed017-17d2-4a02-a34b-efb0cb8a548e")]
    public class cmdSelectByAttribute : BaseCommand
    {
        /// <summary>
        /// Set only in OnCreate; it stays null for any other kind of hook, which keeps the command
        /// disabled.
        /// </summary>
        private ESRI.ArcGIS.Controls.IMapControl2 m_pMapControl;

        #region COM Registration Function(s)
        /// <summary>
        /// Required method for ArcGIS Component Category registration -
        /// Do not modify the contents of this method with the code editor.
        /// </summary>
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(string sKey)
        {
            // remove "HKEY_CLASSES_ROOT\"
            string keyMyCat = sKey.Remove(0, 18) + @"\Implemented Categories";

            // NOTE: Change this if you need another category
            RegistryKey regKeyMyCat = Registry.ClassesRoot.OpenSubKey(keyMyCat, true);
            // If the Implemented Categories key cannot be opened, registration adds nothing.
            if (regKeyMyCat != null)
            {
                regKeyMyCat.CreateSubKey("{B284D891-22EE-4F12-A0A9-B1DDED9197F4}");
            }
        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(string sKey)
        {
            // remove "HKEY_CLASSES_ROOT\"
            string keyMyCat = sKey.Remove(0, 18) + @"\Implemented Categories";

            // NOTE: Change this if you need another category
            RegistryKey regKeyMyCat = Registry.ClassesRoot.OpenSubKey(keyMyCat, true);
            // As in registration, a key that cannot be opened means nothing is removed.
            if (regKeyMyCat != null)
            {
                regKeyMyCat.DeleteSubKey("{B284D891-22EE-4F12-A0A9-B1DDED9197F4}");
            }
        }
        #endregion
        #region Constructor

        /// <summary>
        /// Constructor to set up bitmap, caption, message & name
        /// </summary>
        public cmdSelectByAttribute()
        {
            try
            {

                GetType().Assembly.GetManifestResourceNames();

                // The name must match the embedded bitmap's manifest name exactly; otherwise the
                // stream is null, the Bitmap constructor throws, and control passes to the catch
                // below.
                m_bitmap = new Bitmap(GetType().Assembly.GetManifestResourceStream("ESRI.ArcGIS.JTXUI.SelectByQuery.bmp"));
                m_caption = Properties.Resources.CmdSelectByAttribute;
                m_category = "CustomCommands";
                m_message = Properties.Resources.CmdSelectByAttribute;
                m_name = "ESRI.ArcGIS.JTXUI.CmdSelectByAttribute";
                m_toolTip = Properties.Resources.CmdSelectByAttribute;
            }
            catch (Exception e)
            {
                // A failure only shows the message; fields after the failing line keep their
                // base-class defaults.
                MessageBox.Show(e.Message);
            }
        }

        #endregion
        public override void OnCreate(object hook)
        {
            if ((hook as IToolbarControl) != null)
            {
                IToolbarControl clientToolbarControl = (IToolbarControl)hook;
                if ((clientToolbarControl.Buddy as IMapControl2) != null)
                {
                    m_pMapControl = (IMapControl2)clientToolbarControl.Buddy; 
                }
            }
        }

        public override bool Enabled
        {
            get
            {
                // True only when OnCreate captured a map control and that control currently has an
                // active view.
                if (m_pMapControl != null && m_pMapControl.ActiveView != null)
                    return true;
                else
                    return false;
            }
        }


        #region Overridden Class Methods

        /// <summary>
        /// Occurs when this command is clicked
        /// </summary>
        public override void OnClick()
        {
            base.OnClick();
        }

        #endregion
    }
}
