/*
 * Classifies a coordinate system as geographic (0), projected (1) or unknown (2).
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("4CBA0137-D68E-4387-8D85-405473C17842")]
    public enum revCoordSysType
    {
        revCSTGeographic = 0,
        revCSTProjected = 1,
        revCSTUnknown = 2,
    }
}
