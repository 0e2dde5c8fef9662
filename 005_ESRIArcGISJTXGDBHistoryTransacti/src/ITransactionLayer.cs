/*
 * Defines a layer that draws through a composite graphics layer using settable marker, line and
 * fill symbols, and can be redrawn.
 */
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.Display;

namespace ESRI.ArcGIS.JTX.GDBHistoryTransactionTools
{
  public interface ITransactionLayer
  {
    ICompositeGraphicsLayer GraphicsLayer { get; }

    IMarkerSymbol MarkerSymbol { get; set; }
    ILineSymbol LineSymbol { get; set; }
    IFillSymbol FillSymbol { get; set; }

    void Redraw();
  }
}
