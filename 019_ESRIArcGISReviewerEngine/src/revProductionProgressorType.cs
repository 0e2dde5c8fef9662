/*
 * Names three progression modes numbered 1 to 3; 0, the default for an unset field, has no name.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("BF2323D6-7CB5-4B95-880C-A7375E604980")]
    public enum revProductionProgressorType
    {
        revProductionPTNoProgression = 1,
        revProductionPTContinuousProgression = 2,
        revProductionPTStepProgression = 3,
    }
}
