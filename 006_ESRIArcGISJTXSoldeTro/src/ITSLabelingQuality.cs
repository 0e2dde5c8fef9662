/*
 * Labeling quality levels cross COM as these integers, so the numbers, not the declaration order,
 * must match the native enum.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("1D576D12-F162-4154-8BE1-8A98A4BB0CF0")]
    public enum ITSLabelingQuality
    {
        ITS_LABELING_QUALITY_AUTOMATIC = 3,
        ITS_LABELING_QUALITY_DRAFT = 0,
        ITS_LABELING_QUALITY_MEDIUM = 1,
        ITS_LABELING_QUALITY_PROOF = 2
    }
}
