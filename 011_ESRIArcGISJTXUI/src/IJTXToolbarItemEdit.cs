/*
 * Write-only counterpart for setting an item's name, caption and tooltip text.
 */
namespace ESRI.ArcGIS.JTXUI
{
    #region Interface IJTXToolbarItemEdit
    public interface IJTXToolbarItemEdit
    {
        string Name { set; }
        string Caption { set; }
        string ToolTip { set; }
    }
    #endregion
}
