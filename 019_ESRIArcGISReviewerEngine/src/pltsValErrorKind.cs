/*
 * Names three kinds of validation error, numbered 0 to 2, so default(pltsValErrorKind) is
 * Standard.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("69B712B9-F25C-4D59-9B8D-704E709EF584")]
    public enum pltsValErrorKind
    {
        pltsValErrorKindStandard = 0,
        pltsValErrorKindConfiguration = 1,
        pltsValErrorKindWarning = 2,
    }
}
