/*
 * Extends the clickable toolbar button with a read-only checked state.
 */
namespace ESRI.ArcGIS.JTXUI
{
    #region Interface IJTXToolbarStateButton
    public interface IJTXToolbarStateButton : IJTXToolbarButton, IJTXToolbarItem
    {
        bool Checked { get; }
    }
    #endregion
}
