/*
 * Names eight geometry checks as bit values 1 through 128, so several checks fit in one int
 * through bitwise OR.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("8F27CAE5-5AAA-413C-86A7-A7BB8583D066")]
    public enum reviewerDefaultCheckType
    {
        /// <summary>
        /// For example, InvalidGeometry | LinePathClosesOnSelf is 1 | 8 = 9; the value 0 has no
        /// name.
        /// </summary>
        reviewerDCTInvalidGeometry = 1,
        reviewerDCTCheckForValidVertexCount = 2,
        reviewerDCTMultipartLines = 4,
        reviewerDCTLinePathClosesOnSelf = 8,
        reviewerDCTPolylineSegmentsNonLinear = 16,
        reviewerDCTPolygonRingsNotClosed = 32,
        reviewerDCTMultipartPolygons = 64,
        reviewerDCTPolygonSegmentsNonLinear = 128,
    }
}
