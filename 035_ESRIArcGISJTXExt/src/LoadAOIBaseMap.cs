/*
 * Loads the AOI base map stored on a chosen JTX job type into the current ArcMap document.
 * OnCreate stores the application and the JTX extension, and OnClick uses the extension to read
 * all job types from the configuration. After the user picks one type, its AOIBaseMap is placed on
 * the page layout inside a new map frame and added to the document's maps. The map then becomes
 * the active view, and the application caption is set to the map's name.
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
    [Guid("259B1F01-2CA6-4b02-8C2A-CF99B243D3B3")]
    public class LoadAOIBaseMap : ESRI.ArcGIS.esriSystem.ICommand
    {
        #region Class Constructors
        public LoadAOIBaseMap()
        {
            try
            {
                m_Bitmap = Properties.Resources.DownloadAOIMapTmplt16;
                if (m_Bitmap != null)
                {
                    // The color of pixel (0,0) becomes transparent. Errors are swallowed, which
                    // leaves a zero handle for Bitmap.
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
            get { return Properties.Resources.LoadAOIBaseMap; }
        }

        public int Bitmap
        {
            get { return m_hBitmap.ToInt32(); }
        }

        public void OnClick()
        {
            try
            {

                // Retrieve the IMxDocument associated with the running ArcMap instance
                IMxDocument pMxDocument = (IMxDocument)m_pApp.Document;


                // Present the user with the Job Type Selection form
                frmChooseJobType pfrmChooseType = new frmChooseJobType();
                IJTXDatabase jtxDatabase = m_pJtxExtension.Database;
                IJTXConfiguration pConfiguration = jtxDatabase.ConfigurationManager;
                IJTXJobTypeSet pJobTypes = pConfiguration.JobTypes;
                // The form lists every job type in the configuration, not a filtered set.
                pfrmChooseType.JobTypes = pJobTypes;

                // Show the Choose Job Type form
                pfrmChooseType.ShowDialog();

                // Return if the user pressed the cancel button
                if (pfrmChooseType.Canceled == true)
                    return;

                // Retrieve the selected job type 
                IJTXJobType pSelectedJobType = pfrmChooseType.SelectedJobType;
                // The selection is read before Close. On cancel the method has already returned,
                // without reaching this Close.
                pfrmChooseType.Close();

                // Retrieve the AOI base map from the selected job type
                IMap pSelectedMap = pSelectedJobType.AOIBaseMap;
                // A job type with no stored AOI base map gets a warning, and nothing is added to
                // the document.
                if (pSelectedMap == null)
                {
                    MessageBox.Show(Properties.Resources.NoAOIBaseMap, Properties.Resources.LoadAOIBaseMap,
                        MessageBoxButtons.OK, MessageBoxIcon.Warning);
                    return;
                }

                // Add the selected map to the collection of maps loaded into memory by ArcMap
                IMaps pMaps = pMxDocument.Maps;
                // Reset rewinds the enumeration of the document's maps collection to its start.
                pMaps.Reset();
                ESRI.ArcGIS.Carto.IMapFrame pMapFrame = new MapFrameClass();
                ESRI.ArcGIS.Geometry.IEnvelope pEnvelop = new EnvelopeClass();

                pMapFrame.Map = pSelectedMap;
                // The frame envelope runs from 3 to 7 on both axes, giving a 4 by 4 square in
                // page-layout units placed away from the page origin.
                pEnvelop.XMin = 3;
                pEnvelop.YMin = 3;
                pEnvelop.XMax = 7;
                pEnvelop.YMax = 7;

                ESRI.ArcGIS.Carto.IElement pElement = (IElement)pMapFrame;
                ESRI.ArcGIS.Geometry.IGeometry pGeometry = (IGeometry)pEnvelop;
                pElement.Geometry = pGeometry;
                ESRI.ArcGIS.Carto.IGraphicsContainer pGContainer;
                pGContainer = (ESRI.ArcGIS.Carto.IGraphicsContainer)pMxDocument.PageLayout;
                // The frame element is added to the page layout's graphics container, with zero as
                // the z-order argument, before the map joins the document's maps.
                pGContainer.AddElement(pElement, 0);

                pMaps.Add(pSelectedMap);

                // Make the map the "Active View" in ArcMap
                ESRI.ArcGIS.Carto.IActiveView pAV = (ESRI.ArcGIS.Carto.IActiveView)pSelectedMap;
                // Setting ActiveView to the map switches ArcMap to the data view of this map;
                // Refresh then redraws it.
                pMxDocument.ActiveView = pAV;

                pAV.Refresh();

                // Change the caption of ArcMap while the map is active
                m_pApp.Caption = pSelectedMap.Name;
                // UpdateContents refreshes the table of contents so that the added map appears
                // there.
                pMxDocument.UpdateContents();
            }
            catch (Exception exc)
            {
                // Any exception inside OnClick stops the remaining steps; its text is held only in
                // this local and is not shown to the user.
                string strError = exc.ToString();
            }
        }

        public void OnCreate(object hook)
        {
            try 
            {
                m_pApp = (IApplication)hook;
                // The as cast leaves the field null if the found extension is not an
                // IJTXExtension. Exceptions during the lookup are caught the same way as in
                // OnClick.
                m_pJtxExtension = m_pApp.FindExtensionByName(Properties.Resources.ExtensionName) as IJTXExtension;
            }
            catch(Exception exc)
            {
                string strError = exc.ToString();
            }
        }

        public string Caption
        {
            get { return Properties.Resources.LoadAOIBaseMap; }
        }
        public string Tooltip
        {
            get { return Properties.Resources.LoadAOIBaseMap; }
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
            get {return false;  }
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
            get {return null; }
        }

        public string Category
        {
            get { return Globals.JTX_COMMANDS_CATEGORY; }
        }


        #endregion

        #region Private Member(s)

        private IApplication m_pApp;
        private IJTXExtension m_pJtxExtension = null;
        [DllImport("user32.dll", CallingConvention = CallingConvention.Winapi)]
        private static extern long SetCursor(long hCursor);
        [DllImport("user32.dll", CallingConvention = CallingConvention.Winapi)]
        private static extern long LoadCursor(long hInstance, long lpCursorName);

        private System.Drawing.Bitmap m_Bitmap = null;
        private System.IntPtr m_hBitmap = System.IntPtr.Zero;
        #endregion

    }
}
