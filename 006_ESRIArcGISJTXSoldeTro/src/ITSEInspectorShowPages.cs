/*
 * Bit flags for inspector pages: graph 1, node 2, edge 4, label 8, connector 16. All pages, 0x1f,
 * is those five bits ORed together, and for example node with edge gives 6.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [Guid("6E83CE56-F4A4-4926-A80D-904A402EE288")]
    public enum ITSEInspectorShowPages
    {
        ITSE_SHOW_INSPECTOR_ALL_PAGES = 0x1f,
        ITSE_SHOW_INSPECTOR_CONNECTOR_PAGE = 0x10,
        ITSE_SHOW_INSPECTOR_EDGE_PAGE = 4,
        ITSE_SHOW_INSPECTOR_GRAPH_PAGE = 1,
        ITSE_SHOW_INSPECTOR_LABEL_PAGE = 8,
        ITSE_SHOW_INSPECTOR_NODE_PAGE = 2
    }
}
