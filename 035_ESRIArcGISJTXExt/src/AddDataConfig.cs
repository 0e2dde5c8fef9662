/*
 * Supplies an ArcMap command for a JTX configuration toolbar button, plus a helper that builds a
 * raster catalog layer from a table. OnCreate must run first. It stores the application and looks
 * up the editor and the JTX extension, and Enabled reads both of those fields each time the
 * toolbar refreshes. The constructor prepares the icon handle that Bitmap later hands to ArcMap.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ADF.CATIDs;
using System.Drawing;
using ESRI.ArcGIS.SystemUI;
using ESRI.ArcGIS.Framework;
using ESRI.ArcGIS.Editor;
using ESRI.ArcGIS.ArcMapUI;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.JTX;

namespace ESRI.ArcGIS.JTXExt
{
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("82F0988D-39EB-488d-8963-D52C061FC97D")]
	public partial class AddDataConfig : ICommand
	{				  
        /// <summary>
        /// OnCreate fills these three fields; they stay null until then.
        /// </summary>
        private IApplication m_pApp = null;
        private IEditor m_pEditor = null;
        private IExtensionConfig m_pJTXExtensionConfig = null;

        [DllImport("user32.dll", CallingConvention = CallingConvention.Winapi)]
        private static extern long SetCursor(long hCursor);
        [DllImport("user32.dll", CallingConvention = CallingConvention.Winapi)]
        private static extern long LoadCursor(long hInstance, long lpCursorName);

        private long IDC_WAIT = 32514L;
        private System.Drawing.Bitmap m_Bitmap = null;
        private IntPtr m_hBitmap = IntPtr.Zero;

        public AddDataConfig()
        {
            try
            {
                System.Reflection.Assembly thisAssembly = this.GetType().Assembly;
                m_Bitmap = Properties.Resources.AddData161;
                if (m_Bitmap != null)
                {
                    // The color of the pixel at (1,1) becomes transparent throughout the icon.
                    // GetHbitmap then creates the GDI handle that Bitmap returns. Any failure here
                    // is swallowed, which leaves the handle at zero.
                    m_Bitmap.MakeTransparent(m_Bitmap.GetPixel(1, 1));
                    m_hBitmap = m_Bitmap.GetHbitmap();
                }
            }
            catch {}
        }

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

        /// <summary>
        /// Opens the named table from the workspace, binds it to a new table-based raster catalog,
        /// and wraps that catalog in a new layer. Update is called after setting Table and before
        /// the layer is created from the catalog. Any exception, such as a name the workspace
        /// cannot open, makes the method return null, so callers must check the result.
        /// </summary>
        public IRasterCatalogLayer createTableBasedRasterLayer(IFeatureWorkspace featureWorkspace, string name)
        {
            try
            { 
                ITable table;
                IRasterCatalogTable rasterCatTable;
            
                // Open the raster catalog polygon table. 
                table = featureWorkspace.OpenTable(name);
                
                // Create a table-based raster catalog. 
                rasterCatTable = new RasterCatalogTableClass();
                rasterCatTable.Table = table;
                rasterCatTable.Update();

                // Create the raster catalog layer. 
                IRasterCatalogLayer pRasterCatLayer = new RasterCatalogLayerClass();
                pRasterCatLayer.Create(rasterCatTable);
                return pRasterCatLayer;

            }
            catch (System.Exception)
            {
                return null;
            }
        }

#region ICommand Members
        public string Message
        {
            get { return Properties.Resources.AddDataConfigMessage; }
        }

        public int Bitmap
        {
            // Returns zero when the constructor could not load the icon.
            get { return m_hBitmap.ToInt32(); }
        }

        /// <summary>
        /// Occurs when this command is created
        /// </summary>
        /// <param name="hook">Instance of the application</param>
        public void OnCreate(object hook)
		{
            m_pApp = (IApplication)hook;
            // Get IEditor interface
            m_pEditor = (IEditor)m_pApp.FindExtensionByName("ESRI Object Editor");
            m_pJTXExtensionConfig = m_pApp.FindExtensionByName(Properties.Resources.ExtensionName) as IExtensionConfig;

		}

		public string Caption
		{
			get {return Properties.Resources.AddDataConfig; }
		}
		public string Tooltip
		{
            get { return Properties.Resources.AddDataConfig; }
		}
		public int HelpContextID
		{
			get { return 0; }
		}
		public string Name
		{
			// A fixed string, not built from the type name as the other commands build theirs.
			get {	return "ESRI.ArcGIS.JTXExt.AddDataJob";	}
		}
		public bool Checked
		{
			get {return false;}
		}

		public bool Enabled
		{
			get	
			{
                // Checks three conditions in order: the JTX extension must be enabled and have no
                // current job, then an editor must exist and not be editing. For example, an
                // enabled extension with no job and the editor in an edit session gives false; the
                // same case with no edit session gives true.
                if (m_pJTXExtensionConfig.State != esriExtensionState.esriESEnabled ||
                    ((IJTXExtension)m_pJTXExtensionConfig).Job != null)
                    return false;

                // Return true when there is no active edit session
                if (m_pEditor != null )
                {
                    if (m_pEditor.EditState == esriEditState.esriStateNotEditing)
                        return true;
                }
                return false;
			}
		}

        public string HelpFile
		{
			get {return null;}
		}

		public string Category
		{
            get { return Globals.JTX_COMMANDS_CATEGORY; }
		}

#endregion

	}
}
