/*
 * Selects whether folder resources are filtered to all files (0) or to XML files only (1).
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("6EB746FF-77A1-4776-BFD6-529A871E4131")]
    public enum revFolderResourceFilter
    {
        revAllFilesFilter = 0,
        revXMLFilesFilter = 1,
    }
}
