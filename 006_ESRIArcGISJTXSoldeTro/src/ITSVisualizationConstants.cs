/*
 * Enum constants with a fixed GUID for interop, covering find depth and top or bottom alignment.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
  using System;
  using System.Runtime.InteropServices;

  [Guid("12DC316D-FC95-4F73-9220-814540B081C3")]
  public enum ITSVisualizationConstants
  {
    ITS_FIND_DEPTH_ALL = -2,
    ITS_TOP_ALIGNED = 1,
    ITS_BOTTOM_ALIGNED = 2,
  }
}
