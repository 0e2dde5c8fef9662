/*
 * Defines a toolbar item that also responds to a click.
 */
namespace ESRI.ArcGIS.JTXUI
{
    #region Interface IJTXToolbarButton

    public interface IJTXToolbarButton : IJTXToolbarItem
    {
        void OnClick();
    }

    #endregion
}
