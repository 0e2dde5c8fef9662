/*
 * Names difference kinds as bits: none 0, adds 1, deletes 2, modifies 4, so combinations such as 3
 * have no name.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("F8B27535-A114-45B5-84B2-97916BF7192B")]
    public enum reviewerDifferenceType
    {
        reviewerDTNone = 0,
        reviewerDTAdds = 1,
        reviewerDTDeletes = 2,
        reviewerDTModifies = 4,
    }
}
