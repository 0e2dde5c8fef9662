/*
 * Names the kind of change made to a table field: add (0), delete (1) or modify (2).
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("DE4040CD-907E-4AEC-9BDA-202009555E78")]
    public enum revTableFieldUpdateType
    {
        revTableFieldAdd = 0,
        revTableFieldDelete = 1,
        revTableFieldModify = 2,
    }
}
