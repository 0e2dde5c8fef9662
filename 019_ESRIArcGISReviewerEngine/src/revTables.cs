/*
 * Gives each of seventeen tables and feature classes a consecutive number from 0 to 16, so a value
 * can also serve as an index into a 17-slot array.
 */
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [GuidAttribute("4D2DDF42-8C8E-4B08-894C-03F8FC4A37C1")]
    public enum revTables
    {
        reviewerSessionTable = 0,
        reviewerAdminLocTable = 1,
        reviewerMainTable = 2,
        reviewerCheckRunTable = 3,
        /// <summary>
        /// Values 4 to 6 name the point, line and polygon feature classes; the other members name
        /// tables.
        /// </summary>
        reviewerPointFC = 4,
        reviewerLineFC = 5,
        reviewerPolyFC = 6,
        reviewerBitmapTable = 7,
        reviewerConfigTable = 8,
        reviewerAdminCustomFields = 9,
        reviewerAdminDesc = 10,
        reviewerAdminTableGUIProps = 11,
        reviewerBatchJobMetadata = 12,
        reviewerSessionTableProps = 13,
        reviewerLocationTable = 14,
        reviewerBatchRunTable = 15,
        reviewerWorkpaceVersionTable = 16,
    }
}
