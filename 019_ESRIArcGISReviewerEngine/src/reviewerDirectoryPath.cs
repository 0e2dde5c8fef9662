/*
 * Names eleven directories, numbered 0 to 10, covering desktop, Reviewer and server install and
 * bin folders, plus the temp folder and per-user or shared data folders.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    /// <summary>
    /// The fixed GUID gives the type the same identity each time it is exported to COM.
    /// </summary>
    [GuidAttribute("BCD59311-8799-408D-B375-0A3C1F4D8BEE")]
    public enum reviewerDirectoryPath
    {
        reviewerDPArcGISDesktopInstallDir = 0,
        reviewerDPReviewerInstallDir = 1,
        reviewerDPReviewerServerInstallDir = 2,
        reviewerDPArcGISDesktopBinDir = 3,
        reviewerDPReviewerBinDir = 4,
        reviewerDPReviewerServerBinDir = 5,
        reviewerDPTempDir = 6,
        reviewerDPCurrentUserDocumentsDir = 7,
        reviewerDPCurrentUserAppDataDir = 8,
        reviewerDPAllUsersAppDataDir = 9,
        reviewerDPArcGISServerInstallDir = 10,
    }
}
