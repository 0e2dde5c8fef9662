/*
 * Lists the four layout directions as fixed integer values 0 to 3, with 4 meaning no direction is
 * set.
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [Guid("37A5E9A2-D0E5-4CB2-94E7-B4C072FC126C")]
    public enum ITSDirection
    {
        ITS_DIRECTION_LEFT_TO_RIGHT = 0,
        ITS_DIRECTION_BOTTOM_TO_TOP = 1,
        ITS_DIRECTION_RIGHT_TO_LEFT = 2,
        ITS_DIRECTION_TOP_TO_BOTTOM = 3,
        ITS_DIRECTION_UNDEFINED = 4
    }
}
