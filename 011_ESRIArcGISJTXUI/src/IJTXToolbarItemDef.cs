namespace ESRI.ArcGIS.JTXUI
{
    #region Interface IJTXToolbarItemDef Definition


    // Used in the simple toolbar group to define the layout of the toolbar
    // with the group. 
    public interface IJTXToolbarItemDef
    {
        /// <summary>
        /// Setters let a caller-supplied definition be filled in through IJTXToolbarGroup.GetItem.
        /// </summary>
        IJTXToolbarItem Item { get; set; }
        bool StartGroup { get; set; }
        bool ShowText { get; set; }
    }

    #endregion  
}
