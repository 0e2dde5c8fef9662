/*
 * Names four check types with consecutive values 0 to 3, so an unset value reads as
 * revCTInvalidGeometry.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("4B916E7F-46CC-42EE-9637-5708E22374C0")]
    public enum revCheckType
    {
        revCTInvalidGeometry = 0,
        revCTGeoOnGeo = 1,
        revCTTableToTable = 2,
        revCTDuplicateGeometry = 3,
    }
}
