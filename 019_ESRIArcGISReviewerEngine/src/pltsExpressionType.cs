/*
 * Lists three script languages an expression can be written in, numbered 0 to 2.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("7BE5FD84-C679-4BC1-818D-4B22CF398381")]
    public enum pltsExpressionType
    {
        pltsETVBScript = 0,
        pltsETJScript = 1,
        pltsETPython = 2,
    }
}
