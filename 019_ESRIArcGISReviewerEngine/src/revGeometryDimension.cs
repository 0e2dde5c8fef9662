/*
 * Names geometry dimensions with values 0, 1, 2 and 4, so point and line combined with bitwise OR
 * give 3, which has no name.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("C0E28BE0-C373-4532-BC16-DB8F41B6F5F6")]
    public enum revGeometryDimension
    {
        revGDNone = 0,
        revGDPoint = 1,
        revGDLine = 2,
        revGDPoly = 4,
    }
}
