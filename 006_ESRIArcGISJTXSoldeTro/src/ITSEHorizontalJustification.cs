/*
 * Names the three horizontal justifications with fixed integer codes, left 0, center 1 and right
 * 2; the explicit numbers, not the listing order, set them.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("F5E7529A-C69F-4351-97CF-5D5E679C9541")]
    public enum ITSEHorizontalJustification
    {
        ITSE_HORIZONTAL_JUSTIFICATION_CENTER = 1,
        ITSE_HORIZONTAL_JUSTIFICATION_LEFT = 0,
        ITSE_HORIZONTAL_JUSTIFICATION_RIGHT = 2
    }
}
