/*
 * Opens, in ArcMap, a map document stored in the JTX configuration for a job type, for JTX
 * administrators only. OnCreate stores the application and the extension. OnClick gets the
 * database, initializes the shared ConfigurationCache if needed, checks the administrator flag,
 * then shows the Retrieve Maps form. The chosen map is applied in one of three ways: its page
 * layout replaces the current one, its stored document file is opened, or a linked copy is written
 * under the jobs path and opened.
 */
using System;
using System.Windows.Forms;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ADF.CATIDs;
using System.Drawing;
using System.IO;

using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX;
using ESRI.ArcGIS.JTXUI;
using ESRI.ArcGIS.JTXUI.Forms;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.DataSourcesGDB;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.JTXExt
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("758D53BE-B1F8-43e0-9C9B-9B34A562D858")]
    public class LoadJobTypeMxd : ESRI.ArcGIS.esriSystem.ICommand
    {
        #region Constructors
        public LoadJobTypeMxd()
        {
            try
            {
                System.Reflection.Assembly thisAssembly = this.GetType().Assembly;
                m_Bitmap = Properties.Resources.DownloadJobTypeMap16;
                if (m_Bitmap != null)
                {
                    // The top-left pixel's color becomes transparent; any failure leaves the
                    // handle at zero.
                    m_Bitmap.MakeTransparent(m_Bitmap.GetPixel(0, 0));
                    m_hBitmap = m_Bitmap.GetHbitmap();
                }
            }
            catch { }
        }
        #endregion

        #region COM Registration Function(s)
        [ComRegisterFunction()]
        [ComVisible(false)]
        static void RegisterFunction(string regKey)
        {
            MxCommands.Register(regKey);
        }

        [ComUnregisterFunction()]
        [ComVisible(false)]
        static void UnregisterFunction(string regKey)
        {
            MxCommands.Unregister(regKey);
        }

        #endregion

        #region ICommand Members
        public string Message
        {
            get { return Properties.Resources.LoadJobTypeMxdMessage; }
        }

        public int Bitmap
        {
            get { return m_hBitmap.ToInt32(); }
        }

        public void OnClick()
        {
            ESRI.ArcGIS.JTX.IJTXDatabase jtxDatabase = null;
            try
            {
                ESRI.ArcGIS.JTX.IJTXExtension jtxExtension = m_pJtxExtension as ESRI.ArcGIS.JTX.IJTXExtension;
                // The as cast yields null instead of throwing if Database lacks IJTXDatabase. Only
                // COMException is turned into an error box.
                jtxDatabase = jtxExtension.Database as ESRI.ArcGIS.JTX.IJTXDatabase;
            }
            catch (System.Runtime.InteropServices.COMException ex)
            {
                System.Windows.Forms.MessageBox.Show(ex.Message, Properties.Resources.Error, System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return;
            }
            
            // Make sure the configuration cache has been initialized before proceeding
            if (!ConfigurationCache.IsInitialized)
            {
                // The cache is filled only on the first call that finds it empty; later clicks
                // reuse it.
                ConfigurationCache.InitializeCache(jtxDatabase);
            }
            
            // Make sure the current user is an administrator before proceeding
            if (!ConfigurationCache.CurrentUserIsAdministrator)
            {
                System.Windows.Forms.MessageBox.Show(Properties.Resources.UserNotAdmin, Properties.Resources.Error, 
                    System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error);
                return;
            }

            // Present the user with the Retrieve Maps form
            ESRI.ArcGIS.JTXUI.Forms.frmRetrieveMaps pfrmRetrieveMap = new ESRI.ArcGIS.JTXUI.Forms.frmRetrieveMaps(jtxDatabase);
            // Cancel is the default, so a path that fails to show the form leaves nothing loaded.
            System.Windows.Forms.DialogResult result = System.Windows.Forms.DialogResult.Cancel;
            try
            {
                result = pfrmRetrieveMap.ShowDialog();
            }
            catch (System.InvalidOperationException ex)
            {
                // If the first ShowDialog throws InvalidOperationException, the form is shown once
                // more. A failure on that second try shows the exception message and counts as
                // Cancel. Other exceptions from the first try are not caught.
                ex.ToString();
                try
                {
                    result = pfrmRetrieveMap.ShowDialog();
                }
                catch (System.Exception exc)
                {
                    System.Windows.Forms.MessageBox.Show(exc.Message);
                    result = System.Windows.Forms.DialogResult.Cancel;
                }
            }
            if (result == DialogResult.OK)
            {
                // Retrieve the selected map from the Retrieve Maps form
                ESRI.ArcGIS.JTX.IJTXMap pSelectedMap = pfrmRetrieveMap.SelectedMap;
                // An OK result with no selected map gets the NoMXDConfigured message instead.
                if (pSelectedMap != null)
                {
                    if (pSelectedMap.PageLayoutOnly == true)
                    {
                        IMxDocument pMxDocument = (IMxDocument)m_pApp.Document;
                        // No new document is opened; instead, the stored map document's page
                        // layout is assigned to the current document.
                        pMxDocument.PageLayout = pSelectedMap.MapDocument.PageLayout;
                    }
                    else //Load the MXD document into ArcMap
                    {
                        // With no Directory, ArcMap opens the file named by the stored map
                        // document's DocumentFilename.
                        if (string.IsNullOrEmpty(pSelectedMap.Directory))
                        {
                            IMapDocument pMapDocument = pSelectedMap.MapDocument;
                            string strFolder = pMapDocument.DocumentFilename;

                            // Notify ArcMap to open the selected file.
                            m_pApp.OpenDocument(strFolder);
                        }
                        else
                        {
                            //Linked MXD
                            ESRI.ArcGIS.JTX.IJTXLocalSettings pLocalSettings = jtxDatabase.ConfigurationManager as ESRI.ArcGIS.JTX.IJTXLocalSettings;
                            string strJobsPath = pLocalSettings.JobsPath;
                            // The copy goes to the jobs path from the local settings, with
                            // _Linked.mxd appended to the map name. For example, with JobsPath
                            // D:\jtx and the name Base, the file is D:\jtx\Base_Linked.mxd, which
                            // is then opened.
                            string strLinkedMXDPath = System.IO.Path.Combine(strJobsPath, pSelectedMap.Name + "_Linked.mxd");
                            pSelectedMap.CopyToLocation(strLinkedMXDPath);
                            m_pApp.OpenDocument(strLinkedMXDPath);
                        }
                        
                    }
                }
                else
                {
                    System.Windows.Forms.MessageBox.Show(Properties.Resources.NoMXDConfigured, Properties.Resources.UnableToLoadMXD, MessageBoxButtons.OK, MessageBoxIcon.Information);
                }
            }
        }

        public void OnCreate(object hook)
        {
            m_pApp = (IApplication)hook;
            // Held as a plain IExtension and cast as needed in Enabled and OnClick.
            m_pJtxExtension = m_pApp.FindExtensionByName(Properties.Resources.ExtensionName);
        }

        public string Caption
        {
            get { return Properties.Resources.LoadJobTypeMxd; }
        }
        public string Tooltip
        {
            get { return Properties.Resources.LoadJobTypeMxd; }
        }
        public int HelpContextID
        {
            get { return 0; }
        }
        public string Name
        {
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
                // Enabled only while the JTX extension is enabled and no job is current.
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
            get { return Globals.JTX_COMMANDS_CATEGORY;  }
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
