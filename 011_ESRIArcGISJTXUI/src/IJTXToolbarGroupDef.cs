/*
 * Pairs a toolbar group with the dock row and column it occupies.
 */
namespace ESRI.ArcGIS.JTXUI
{ 
    #region Interface IJTXToolbarGroupDef Definition
    public interface IJTXToolbarGroupDef
    {
        IJTXToolbarGroup Item { get; }
        int DockRow { get; }
        int DockColumn { get; }
    }
    #endregion    
}
