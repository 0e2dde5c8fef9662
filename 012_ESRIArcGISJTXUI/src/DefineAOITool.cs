using System;
using System.Windows.Forms;
using ESRI.ArcGIS.ADF.BaseClasses;
using ESRI.ArcGIS.Controls;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.JTX.Utilities;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.DataSourcesGDB;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// ArcGIS toolbar tool that lets the user draw an area of interest and stores the finished
    /// polygon on the buddy map control's CustomProperty and as the AOI panel's current AOI.
    /// </summary>
    class DefineAOITool : BaseTool, IJTXAOICommand
    {
        private IMapControl4 m_mapControl;
        private IJTXAOIPanel m_aoiPanel;

        public DefineAOITool()
        {
            base.m_name = "ESRI.ArcGIS.JTXUI.DefineAOITool";
            base.m_message = "Define the AOI Tool";
            base.m_toolTip = "Define AOI";
            base.m_caption = "Define AOI";
            base.m_bitmap = JTXUI.Properties.Resources.DrawPolygon16;
        }

        public override void OnCreate(Object hook)
        {
            IToolbarControl toolbar = (IToolbarControl)hook;
            // The tool only works when hosted on a toolbar control whose buddy is a map control.
            m_mapControl = (IMapControl4)toolbar.Buddy;
        }

        public override void OnMouseDown(int Button, int Shift, int X, int Y)
        {
            IRubberBand pRubberBand = new RubberPolygonClass();
            ISymbol pSym = new SimpleLineSymbolClass();
            // TrackNew takes over the mouse until the user finishes the polygon.
            IPolygon pPolygon = (IPolygon)pRubberBand.TrackNew(m_mapControl.ActiveView.ScreenDisplay, pSym);
            // Each new drag replaces the stored area of interest.
            m_mapControl.CustomProperty = pPolygon;
            m_aoiPanel.CurrentAOI = pPolygon;
            // Only the foreground is redrawn, so the map layers are not redrawn.
            m_mapControl.Refresh(esriViewDrawPhase.esriViewForeground, null, null);
        }

        /// <summary>
        /// The AOI panel attaches its commands before it adds them to its toolbar.
        /// </summary>
        public void Attach(IJTXAOIPanel aoiPanel)
        {
            m_aoiPanel = aoiPanel;
        }

    }
}
