/*
 * Names nine description categories, numbered 0 to 8 with no gaps, covering commit, correction,
 * missing-feature, verification, batch job and life cycle entries.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("231FC0E1-7481-4DF1-8317-E57E8E71E0BE")]
    public enum reviewerDescriptionType
    {
        reviewerDTCommitReviewerTable = 0,
        reviewerDTCorrectionEvaluation = 1,
        reviewerDTCorrectionExplanation = 2,
        reviewerDTFlagMissingFeatures = 3,
        reviewerDTVerificationStatus = 4,
        reviewerDTBatchJobStatus = 5,
        reviewerDTBatchJobRunContext = 6,
        reviewerDTLifeCycleStatus = 7,
        reviewerDTLifeCyclePhase = 8,
    }
}
