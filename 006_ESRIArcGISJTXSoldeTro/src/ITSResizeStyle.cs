/*
 * Lists the two ways a resize can behave. The numbers 0 and 1 are what cross the COM boundary, so
 * they must stay fixed.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComVisible(true), 
    Guid("5BB3B97F-7209-4B30-9DD2-3ABEAA9BB076")]
    public enum ITSResizeStyle
    {
        ITS_RESIZE_STYLE_STRETCHABLE = 0,
        ITS_RESIZE_STYLE_PRESERVE_ASPECT_RATIO = 1,
    }
}
