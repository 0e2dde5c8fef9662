using System;
using System.Threading;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geometry;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools
{
    /// <summary>
    /// Values and drawing helpers shared by the history tools.
    /// </summary>
    public static class Globals
    {
        /// <summary>
        /// The archive closes a current version with a to-date of 12/31/9999; any to-date at or past this
        /// date counts as that open date.
        /// </summary>
        public static readonly DateTime ROUGH_NULL_DATE_TIME = new DateTime(9999, 12, 30);

        /// <summary>
        /// Draws the geometry once in red straight onto the display; the next refresh of the view erases it.
        /// </summary>
        public static void FlashGeometry(IScreenDisplay display, IGeometry geometry)
        {
            IRgbColor red = new RgbColorClass();
            red.Red = 255;
            display.StartDrawing(0, (short)esriScreenCache.esriNoScreenCache);
            switch (geometry.GeometryType)
            {
                case esriGeometryType.esriGeometryPoint:
                    ISimpleMarkerSymbol marker = new SimpleMarkerSymbolClass();
                    marker.Color = red;
                    marker.Size = 12;
                    display.SetSymbol((ISymbol)marker);
                    display.DrawPoint(geometry);
                    break;
                case esriGeometryType.esriGeometryPolyline:
                    ISimpleLineSymbol line = new SimpleLineSymbolClass();
                    line.Color = red;
                    line.Width = 3;
                    display.SetSymbol((ISymbol)line);
                    display.DrawPolyline(geometry);
                    break;
                default:
                    ISimpleFillSymbol fill = new SimpleFillSymbolClass();
                    fill.Color = red;
                    display.SetSymbol((ISymbol)fill);
                    display.DrawPolygon(geometry);
                    break;
            }
            display.FinishDrawing();
            Thread.Sleep(300);
        }
    }
}
