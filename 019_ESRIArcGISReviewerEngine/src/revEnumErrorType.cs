/*
 * Names message, warning and error levels as bit values 1, 2 and 4, so 0, the default for an unset
 * field, has no name.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("73ACAE41-3F04-43B0-8BEC-9C6A19C7C720")]
    public enum revEnumErrorType
    {
        revEnumErrorType_Message = 1,
        revEnumErrorType_Warning = 2,
        revEnumErrorType_Error = 4,
    }
}
