/*
 * Names database and file storage kinds, 0 to 9; SDE_Unknown at 0 and revDBMSUnknown at 9 both
 * name an unknown kind.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("E0E997DD-BDA2-449B-9A4B-F899B0996025")]
    public enum revDBMSType
    {
        SDE_Unknown = 0,
        SDE_Oracle = 1,
        SDE_Informix = 2,
        SDE_SQLServer = 3,
        SDE_DB2 = 4,
        SDE_PostgreSQL = 5,
        PGDB = 6,
        FileGDB = 7,
        Shapefile = 8,
        revDBMSUnknown = 9,
    }
}
