/*
 * Names six comparison operators, numbered 0 to 5; equality comes first, so an unset value reads
 * as revCOEquals.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("5B3D6DE4-13D2-40CC-93C0-896450E1A55C")]
    public enum revComparisonOperator
    {
        revCOEquals = 0,
        revCONotEqual = 1,
        revCOGreaterThanOrEqual = 2,
        revCOGreaterThan = 3,
        revCOLessThanOrEqual = 4,
        revCOLessThan = 5,
    }
}
