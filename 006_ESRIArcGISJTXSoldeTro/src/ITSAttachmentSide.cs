/*
 * Names four attachment sides as distinct single-bit values.
 */
using System;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [Guid("BCA96B78-A115-4B2D-9F06-CFF4B19D940C")]
    public enum ITSAttachmentSide
    {
        ITS_ATTACHMENT_SIDE_RIGHT = 1,
        ITS_ATTACHMENT_SIDE_TOP = 2,
        ITS_ATTACHMENT_SIDE_LEFT = 4,
        ITS_ATTACHMENT_SIDE_BOTTOM = 8,
        /// <summary>
        /// Equals 1|2|4|8, so every side bit is set.
        /// </summary>
        ITS_ATTACHMENT_SIDE_DONT_CARE = 15
    }
}
