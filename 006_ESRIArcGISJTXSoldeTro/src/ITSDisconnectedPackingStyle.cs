/*
 * Names where packed disconnected parts gather: one of four corners at values 0 to 3, or the
 * middle at 4. The values must match the COM side exactly.
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [Guid("4D37A4A3-4897-4D02-B1DD-8A9B079BD39C")]
    public enum ITSDisconnectedPackingStyle
    {
        ITS_DISCONNECTED_PACK_TOWARDS_UPPER_LEFT = 0,
        ITS_DISCONNECTED_PACK_TOWARDS_LOWER_LEFT = 1,
        ITS_DISCONNECTED_PACK_TOWARDS_UPPER_RIGHT = 2,
        ITS_DISCONNECTED_PACK_TOWARDS_LOWER_RIGHT = 3,
        ITS_DISCONNECTED_PACK_TOWARDS_MIDDLE = 4
    }
}
