/*
 * Names four ways to review data: select by OID, by user-defined field or by location, or zoom to
 * the error.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("CF76BB38-6694-47C9-8429-505ADDBE911A")]
    public enum reviewerDataReviewMethod
    {
        reviewerDRMSelectByOID = 0,
        reviewerDRMSelectByUserDefinedField = 1,
        reviewerDRMSelectByLocation = 2,
        reviewerDRMZoomToError = 3,
    }
}
