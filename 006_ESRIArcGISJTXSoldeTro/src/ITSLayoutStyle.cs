/*
 * An int-backed enum of styles. Values cross COM as integers, so renumbering any member, including
 * 255, changes what the other side receives.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    [System.Runtime.InteropServices.Guid("C2821CF5-CB80-49B7-BE39-A14B4CC1C304")]
    public enum ITSLayoutStyle : int
    {
        ITS_NO_STYLE = 0,
        ITS_HIERARCHICAL_STYLE = 1,
        ITS_ORTHOGONAL_STYLE = 2,
        ITS_SYMMETRIC_STYLE = 3,
        ITS_CIRCULAR_STYLE = 4,
        ITS_TREE_STYLE = 5,
        ITS_UNKNOWN_STYLE = 255,
    }

}
