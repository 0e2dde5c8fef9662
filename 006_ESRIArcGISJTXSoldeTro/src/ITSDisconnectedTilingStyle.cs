/*
 * Picks the tiling arrangement for disconnected parts: a grid (0), rows (1) or columns (2).
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [Guid("82CC9CCD-E102-4A3D-91B8-01394EBEE035")]
    public enum ITSDisconnectedTilingStyle
    {
        ITS_DISCONNECTED_TILE_TO_GRID = 0,
        ITS_DISCONNECTED_TILE_TO_ROWS = 1,
        ITS_DISCONNECTED_TILE_TO_COLUMNS = 2
    }
}
