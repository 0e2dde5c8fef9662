/*
 * Names seven error codes as negative int values; none is 0, so default(revErrors) has no name.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("8ECFE137-452E-4E96-8527-6E84AC96DBD4")]
    public enum revErrors
    {
        E_REVIEWER_NO_VALID_DATASETS = -2147187734,
        E_REVIEWER_NEEDUPGRADE = -2147187733,
        E_REVIEWER_MISSINGTABLES = -2147187732,
        E_REVIEWER_NOTINITIALIZED = -2147187731,
        E_REVIEWER_INSUFFICIENT_PRIVILEGES = -2147187730,
        /// <summary>
        /// These two are numbered apart from the five above, which rise by one from -2147187734.
        /// </summary>
        E_REVIEWER_NOTVALIDWORKSPACE = -2147187967,
        E_REVIEWER_CANCELLED_BY_USER = -2147187966,
    }
}
