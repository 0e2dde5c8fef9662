/*
 * Lists three COM operation kinds whose values run layout 0x3e8, routing 0x3e9, labeling 0x3ea,
 * which differs from declaration order.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("01C17335-7AE4-4E42-9E97-639867187D78")]
    public enum ITSOperationType
    {
        ITS_LAYOUT_OPERATION = 0x3e8,
        ITS_LABELING_OPERATION = 0x3ea,
        ITS_ROUTING_OPERATION = 0x3e9
    }
}
