namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.Runtime.InteropServices;

    /// <summary>
    /// <para/>
    /// <para><b> Title: ITSEdgeRoutingStyle Enumeration <see cref="T:ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeRoutingStyle" /></b></para>
    /// <para><b> Description:</b> Values for indicating the type of edges routing to be used in SoldeTro Layout algorithm..</para>
    /// </summary>
    [Guid("6C7BE38A-9EB5-4611-8FD0-B1B85FC64308")]
    public enum ITSEdgeRoutingStyle
    {
        /// <summary>
        /// The type for defining the style of edge routing, running an Automatic edge Routing is selected.
        /// </summary>
        ITS_EDGE_ROUTING_STYLE_AUTOMATIC,

        /// <summary>
        /// The type for defining the style of edge routing to be used straight.
        /// </summary>
        ITS_EDGE_ROUTING_STYLE_STRAIGHT,

        /// <summary>
        /// The type for defining the style of edge routing to be used polyline.
        /// </summary>
        ITS_EDGE_ROUTING_STYLE_POLYLINE,

        /// <summary>
        /// The type for defining the style of edge routing to be used orthogonal.
        /// </summary>
        ITS_EDGE_ROUTING_STYLE_ORTHOGONAL,

        /// <summary>
        /// The type of edge routing according to the user preferances.
        /// </summary>
        ITS_EDGE_ROUTING_STYLE_NOTHING
    }

}
