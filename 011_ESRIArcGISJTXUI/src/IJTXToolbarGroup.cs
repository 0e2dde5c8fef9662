using System.Collections.Generic;

namespace ESRI.ArcGIS.JTXUI
{
    #region Interface IJTXToolbarGroup Definition

    // Interface to define the properties and methods of a concrete simple toolbar group
    // implementation. Note that the methods are vaguely similar to the ICollection
    // family of interfaces.
    public interface IJTXToolbarGroup : IJTXToolbarItem
    {
        int ItemCount { get; }
        /// <summary>
        /// itemDef is passed by ref, so the implementation can replace the caller's definition for
        /// that index.
        /// </summary>
        void GetItem(int index, ref IJTXToolbarItemDef itemDef);
    }

    #endregion   
}
