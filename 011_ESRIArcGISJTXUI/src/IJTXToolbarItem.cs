/*
 * Declares the members every toolbar item has: Attach taking untyped init data, and read-only
 * display properties.
 */
using System.Drawing;

namespace ESRI.ArcGIS.JTXUI
{
    #region Interface IJTXToolbarItem

    public interface IJTXToolbarItem
    {
        void Attach(object initData);

        string Name { get; }
        string Caption { get; }
        string ToolTip { get; }
        bool Enabled { get; }
        bool Visible { get; }
        Image Icon { get; }
    }

    #endregion
}
