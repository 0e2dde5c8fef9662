/*
 * Opens the JTX Link Maps dialog from an ArcMap button, for JTX administrators only. OnCreate
 * stores the application and finds the JTX extension by name; Enabled and OnClick both read that
 * extension field. OnClick gets the JTX database from the extension and makes sure the shared
 * ConfigurationCache is initialized against it. It then checks the administrator flag and only
 * after that shows the form modally.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ADF.CATIDs;
using System.Drawing;

using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.JTXUI.Commands;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.DataSourcesGDB;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXExt
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("A744521A-42DC-4792-AA7B-8C45372798C4")]
    public class LinkMapsCmd : ICommand
    {
        #region Class Constructor
        public LinkMapsCmd()
        {
            try
            {
                System.Reflection.Assembly thisAssembly = this.GetType().Assembly;
                m_Bitmap = Properties.Resources.LinkMaps16;
                if (m_Bitmap != null)
                {
                    // The top-left pixel's color becomes transparent, and GetHbitmap creates the
                    // handle that Bitmap returns. Failures are swallowed, and the handle stays
                    // zero.
                    m_Bitmap.MakeTransparent(m_Bitmap.GetPixel(0, 0));
                    m_hBitmap = m_Bitmap.GetHbitmap();
                }
            }
            catch
            {
            }
        }
        #endregion

        #region COM Registration Function(s)
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(String regKey)
        {
            MxCommands.Register(regKey);
        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(String regKey)
        {
            MxCommands.Unregister(regKey);
        }

        #endregion

        #region ICommand Members
        public string Message
        {
            get { return Properties.Resources.LinkMapsMessage; }
        }

        public int Bitmap
        {
            get { return m_hBitmap.ToInt32(); }
        }

        public void OnClick()
        {
            IJTXDatabase jtxDatabase = null;
            try 
            {
                IJTXExtension jtxExtension = m_pJtxExtension as IJTXExtension;
                // Only COMException is caught here: its message is shown in an error box and the
                // click ends without a database.
                jtxDatabase = (IJTXDatabase2)jtxExtension.Database;
            }
            catch (System.Runtime.InteropServices.COMException ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Make sure the configuration cache has been initialized before proceeding
            if (!ConfigurationCache.IsInitialized)
            {
                // The cache is static and shared, so it is filled once from this database and
                // reused by later clicks and by LoadJobTypeMxd.
                ConfigurationCache.InitializeCache(jtxDatabase);
            }
            
            // Make sure the current user is an administrator before proceeding
            if (!ConfigurationCache.CurrentUserIsAdministrator)
            {
                System.Windows.Forms.MessageBox.Show(Properties.Resources.UserNotAdmin, Properties.Resources.Error, MessageBoxButtons.OK, MessageBoxIcon.Error);
                return;
            }

            // Present the user with the Link Maps form
            frmLinkMaps pfrmLinkMaps = new frmLinkMaps(jtxDatabase);
            // ShowDialog blocks until the form closes; its result is not used.
            pfrmLinkMaps.ShowDialog();
        }

        public void OnCreate(object hook)
        {
            m_pApp = (IApplication)hook;
            // Kept as a plain IExtension; Enabled and OnClick cast it to IJTXExtension or
            // IExtensionConfig as they need.
            m_pJtxExtension = m_pApp.FindExtensionByName(Properties.Resources.ExtensionName);
        }

        public string Caption
        {
            get { return Properties.Resources.LinkMaps; }
        }
        public string Tooltip
        {
            get {return Properties.Resources.LinkMaps; }
        }
        public int HelpContextID
        {
            get { return 0; }
        }
        public string Name
        {
            // Yields ESRI.ArcGIS.JTXExt.LinkMapsCmd.
            get { return this.GetType().Namespace + "." + this.GetType().Name; }
        }
        public bool Checked
        {
            get { return false; }
        }

        public bool Enabled
        {
            get 
            {
                IExtensionConfig pConfig = m_pJtxExtension as IExtensionConfig;
                // True only when the extension is enabled and no job is open. For example, an
                // enabled extension with a current job disables the button.
                return pConfig.State == esriExtensionState.esriESEnabled && 
                    ((IJTXExtension)m_pJtxExtension).Job == null;
            }
        }

        public string HelpFile
        {
            get { return null; }
        }

        public string Category
        {
            get { return Globals.JTX_COMMANDS_CATEGORY; }
        }


        #endregion

        #region Private Member(s)
        private System.Drawing.Bitmap m_Bitmap = null;
        private System.IntPtr m_hBitmap = System.IntPtr.Zero;
        private IApplication m_pApp = null;
        private IExtension m_pJtxExtension = null;
        #endregion
	}
}
