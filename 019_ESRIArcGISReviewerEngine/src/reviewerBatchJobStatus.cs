/*
 * Reports how a batch job ended, from 0 for plain success to 4 for failure.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("F7BE9391-40DE-4E29-B8AF-2990E66BABCB")]
    public enum reviewerBatchJobStatus
    {
        reviewerBJSSuccess = 0,
        reviewerBJSSuccessWithErrors = 1,
        reviewerBJSSuccessWithWarnings = 2,
        /// <summary>
        /// The value 3 equals 1 | 2, the errors and warnings values combined.
        /// </summary>
        reviewerBJSSuccessWithErrorsAndWarnings = 3,
        reviewerBJSFailed = 4,
    }
}
