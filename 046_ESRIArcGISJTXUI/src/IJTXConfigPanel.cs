using System;

namespace ESRI.ArcGIS.JTXUI
{
    /// <summary>
    /// Summary description for IJTXConfigPanel.
    /// </summary>
    internal interface IJTXConfigPanel
    {
        void SetObject(IJTXConfigObject ipConfigObject);
        /// <summary>
        /// Attach receives the host's init data; SetObject binds the panel to the object it edits.
        /// </summary>
        void Attach(Object initData);
    }
}
