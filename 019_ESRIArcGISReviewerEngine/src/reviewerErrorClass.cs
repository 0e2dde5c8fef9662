/*
 * Names classes of reviewer error: row, feature, topology, location, sampling and metadata.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("E0D4060A-CF08-4B62-991D-5D2D07AA586F")]
    public enum reviewerErrorClass
    {
        reviewerECRowError = 0,
        reviewerECFeatureError = 1,
        reviewerECTopologyError = 2,
        /// <summary>
        /// Values skip 3 and 5 to 7, and metadata takes 9, right after sampling's 8.
        /// </summary>
        reviewerECLocationError = 4,
        reviewerECSamplingError = 8,
        reviewerECMetadataError = 9,
    }
}
