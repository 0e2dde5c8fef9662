/*
 * Names what started a check run: one check, a batch job, a service job or rules, numbered 0 to 3.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("5D6C7176-2972-485D-A110-78D70D4C1C96")]
    public enum reviewerCheckRunType
    {
        reviewerCRTIndividualCheckRun = 0,
        reviewerCRTBatchJobRun = 1,
        reviewerCRTServiceJobRun = 2,
        reviewerCRTReviewerRulesRun = 3,
    }
}
