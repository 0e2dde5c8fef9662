/*
 * A table-of-contents context-menu command that deletes a layer from the hooked map control's map,
 * tells subscribers which layer went, then releases that layer's COM reference.
 */
using System;
using System.Windows.Forms;
using ESRI.ArcGIS.Controls;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.JTXUI.Properties;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ADF.BaseClasses;

namespace ESRI.ArcGIS.JTXUI.Forms
{
    /// <summary>
    /// A TOC Context menu item that can remove a layer from the TOC.
    /// </summary>
    [ComVisible(false)]
    internal class RemoveLayer : BaseCommand
    {
        /// <summary>
        /// Set from the hook in OnCreate and held weakly, so OnClick does nothing once the map
        /// control has been collected.
        /// </summary>
        private WeakReference<IMapControl3> m_mapControl;
        public delegate void LayerRemovedHandler(ILayer layer);
        public event LayerRemovedHandler LayerRemoved;

        public RemoveLayer()
        {
            m_caption = Resources.TOCCaptionRemoveLayer;
            m_name = "AOITOC_RemoveLayer";
            m_category = "AOITOC";
        }

        public override void OnClick()
        {
            IMapControl3 mapControl;
            m_mapControl.TryGetTarget(out mapControl);
            if (mapControl == null)
                return;
            // Expects CustomProperty to already hold the layer to act on; any other object makes
            // this cast throw.
            ILayer layer = (ILayer)mapControl.CustomProperty;
            mapControl.Map.DeleteLayer(layer);
            if (LayerRemoved != null)
                LayerRemoved(layer);
            // Runs after the LayerRemoved handlers, so they receive the layer before its COM
            // reference is released.
            Marshal.ReleaseComObject(layer);
        }

        public override void OnCreate(object hook)
        {
            m_mapControl = new WeakReference<IMapControl3>((IMapControl3)hook);
        }
    }
}
