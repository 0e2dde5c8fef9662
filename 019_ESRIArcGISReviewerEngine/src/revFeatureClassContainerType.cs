/*
 * Says where feature classes are held: in a feature dataset (0), the workspace (1), or both (2).
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("690F9E45-2286-4862-A336-1113B8C1CA80")]
    public enum revFeatureClassContainerType
    {
        revFCCTFeatureDataset = 0,
        revFCCTWorkspace = 1,
        revFCCTFeatureDatasetAndWorkspace = 2,
    }
}
