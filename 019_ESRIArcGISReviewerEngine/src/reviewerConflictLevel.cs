/*
 * Sets conflict scope to a whole object (0) or to one attribute (1).
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("AF7F98F5-F6ED-41E9-87D3-D73BD9BE6D0B")]
    public enum reviewerConflictLevel
    {
        reviewerCLObject = 0,
        reviewerCLAttribute = 1,
    }
}
