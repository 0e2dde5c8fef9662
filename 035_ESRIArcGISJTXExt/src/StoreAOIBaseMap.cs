/*
 * Stores the focus map of the current ArcMap document as the AOI base map of one or more JTX job
 * types. OnCreate keeps the application and the JTX extension. OnClick reads the focus map and
 * lets the user pick several job types from all configured ones. It then writes and stores the map
 * on each picked type before showing a confirmation.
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
    [Guid("03F22447-CAD7-4b4e-B6B6-5FEE6E840132")]
    public class StoreAOIBaseMap : ESRI.ArcGIS.esriSystem.ICommand 
    {
        #region Class Constructors
        public StoreAOIBaseMap()
        {
            try
            {
                System.Reflection.Assembly thisAssembly = this.GetType().Assembly;
                m_Bitmap = Properties.Resources.LoadAOIMapTmplt16;
                if (m_Bitmap != null)
                {
                    // The top-left pixel's color becomes transparent. Failures are swallowed, and
                    // Bitmap then returns zero.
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
            get { return Properties.Resources.StoreAOIBaseMap; }
        }

        public int Bitmap
        {
            get { return m_hBitmap.ToInt32(); }
        }

        public void OnClick()
        {
            // Retrieve the IMxDocument associated with the running ArcMap instance
            IMxDocument pMxDocument = (IMxDocument)m_pApp.Document;

            // Retrieve the focus map of the current document
            IMap pMap = pMxDocument.FocusMap;
            
            // Present the user with the Job Type Selection form
            frmChooseJobTypes pfrmChooseType = new frmChooseJobTypes();
            IJTXDatabase jtxDatabase = m_pJtxExtension.Database;
            IJTXConfiguration pConfiguration = jtxDatabase.ConfigurationManager;
            IJTXJobTypeSet pJobTypes = pConfiguration.JobTypes;
            // The chooser is given every job type from the configuration manager.
            pfrmChooseType.JobTypes = pJobTypes;

            // Show the Choose Job Type form
            pfrmChooseType.ShowDialog();

            // Return if the user pressed the cancel button
            if (pfrmChooseType.Canceled == true)
                return;

            // Get the selected job types and store the map as the AOI base map of each
            IJTXJobType[] pSelectedTypes = pfrmChooseType.SelectedTypes;
            // The selection is read before Close. A canceled dialog has already returned without
            // calling Close and without storing anything.
            pfrmChooseType.Close();
            // GetLength(0) is the array length. With no types selected the loop does nothing, but
            // the success message still shows.
            for (int i = 0; i < pSelectedTypes.GetLength(0); i++)
            {
                IJTXJobTypeEdit pJobTypeEdit = (IJTXJobTypeEdit)pSelectedTypes[i];
                pJobTypeEdit.AOIBaseMap = pMap;
                // Store writes each job type as soon as its map is set. If one Store throws,
                // earlier types keep the new map, later ones are untouched, and no message
                // appears.
                pJobTypeEdit.Store();
            }

            // Notify the user about the status of this operation
            MessageBox.Show(Properties.Resources.AOIBaseMapStored,Properties.Resources.StoreAOIBaseMap);
        }

        public void OnCreate(object hook)
        {
            m_pApp = (IApplication)hook;
            // The as cast leaves the field null if the found extension is not an IJTXExtension.
            m_pJtxExtension = m_pApp.FindExtensionByName(Properties.Resources.ExtensionName) as IJTXExtension;
        }


        public string Caption
        {
            get { return Properties.Resources.StoreAOIBaseMap; }
        }
        public string Tooltip
        {
            get { return Properties.Resources.StoreAOIBaseMap; }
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
                // Enabled only while the JTX extension is enabled and has no current job.
                return pConfig.State == esriExtensionState.esriESEnabled && 
                    m_pJtxExtension.Job == null;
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
        private IJTXExtension m_pJtxExtension = null;
        #endregion

    }   
}
