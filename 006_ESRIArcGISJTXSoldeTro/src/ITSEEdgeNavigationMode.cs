/*
 * Lists four edge navigation modes. Their implicit values 0 to 3 must match the COM enum, so the
 * order matters.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.InteropServices;

    [Guid("BE35B082-3877-43CD-8F2D-9346A9404F6B")]
    public enum ITSEEdgeNavigationMode
    {
        ITSE_EDGE_NAVIGATION_MODE_NEAR,
        ITSE_EDGE_NAVIGATION_MODE_FAR,
        ITSE_EDGE_NAVIGATION_MODE_DIRECTIONAL,
        ITSE_EDGE_NAVIGATION_MODE_COUNTER_DIRECTIONAL
    }
}
