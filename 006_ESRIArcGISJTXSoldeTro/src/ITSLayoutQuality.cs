/*
 * An int-backed enum with explicit values 0 to 2, which cross COM as plain integers.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    [System.Runtime.InteropServices.Guid("ADDD305E-7FBF-4724-ACEA-C6ECB77F7204")]
    public enum ITSLayoutQuality : int
    {
        ITS_LAYOUT_QUALITY_DRAFT = 0,
        ITS_LAYOUT_QUALITY_MEDIUM = 1,
        ITS_LAYOUT_QUALITY_PROOF = 2,
    }

}
