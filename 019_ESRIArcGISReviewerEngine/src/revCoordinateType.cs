/*
 * Tells latitude, value 0, from longitude, value 1.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("E1EAEF5A-CE6B-4664-B260-B03B43B64243")]
    public enum revCoordinateType
    {
        revCTLatitude = 0,
        revCTLongitude = 1,
    }
}
