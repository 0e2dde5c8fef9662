/*
 * Lists three alignment choices, numbered zero to two in declared order.
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [Guid("54918D6E-7F56-4572-A9FF-435F550D2780")]
    public enum ITSAlignment
    {
        ITS_CENTER_ALIGNED,
        ITS_LEFT_ALIGNED,
        ITS_RIGHT_ALIGNED
    }
}
