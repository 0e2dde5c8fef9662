/*
 * Chooses how disconnected parts are arranged: packed (0) or tiled (1).
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [Guid("4FEBF97A-5673-4C6F-95DD-DE6ED1847FCA")]
    public enum ITSDisconnectedLayoutStyle
    {
        ITS_DISCONNECTED_PACK = 0,
        ITS_DISCONNECTED_TILE = 1
    }
}
