/*
 * Picks a single inspector page by a plain index running from graph 0 to connector 4. These are
 * not bits, so the codes differ from those in ITSEInspectorShowPages.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("FE251F42-9749-411E-961A-540F2124DF9C")]
    public enum ITSEInspectorCurrentPage
    {
        ITSE_SELECT_CONNECTOR_PROPERTIES = 4,
        ITSE_SELECT_EDGE_PROPERTIES = 2,
        ITSE_SELECT_GRAPH_PROPERTIES = 0,
        ITSE_SELECT_LABEL_PROPERTIES = 3,
        ITSE_SELECT_NODE_PROPERTIES = 1
    }
}
