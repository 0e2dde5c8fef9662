#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    ///                Circular layout input tailors control the behavior of circular layout controllers. 
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("07653E13-E608-48E5-A546-76F9A4137F9D")]
    public interface ITSCircularLayoutInputTailor : ITSGeneralLayoutInputTailor
    {
        /// <summary>
        ///                Returns the QI of an object. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743808)]
        int ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743808)]
            get; }
  
        /// <summary>
        ///                Defines the aspect ratio (width/height) of disconnected components after the layout. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809344)]
        double componentAspectRatio { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809344)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809344)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the constant column spacing between the components. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809346)]
        int componentsConstantColumnSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809346)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809346)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the constant row spacing between the components. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809348)]
        int componentsConstantRowSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809348)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809348)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the layout style for arranging the components on
        ///                the basic layout plane. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809350)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDisconnectedLayoutStyle componentsLayoutStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809350)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809350)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the layout style how to compress the components by turning them into a table. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809352)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDisconnectedPackingStyle componentsPackingStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809352)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809352)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the proportional column spacing between the components. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809354)]
        short componentsProportionalColumnSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809354)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809354)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the proportional row spacing between the components. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809356)]
        short componentsProportionalRowSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809356)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809356)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the tiling style for arranging the components on
        ///                the basic layout plane. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809358)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDisconnectedTilingStyle componentsTilingStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809358)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809358)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines whether disconnected components of the
        ///                input graph will be detected in order to lay them
        ///                out disjointly. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809360)]
        bool detectComponents { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809360)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809360)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines whether disconnected nodes of the input
        ///                graph will be detected in order to lay them out separately. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809362)]
        bool detectDisconnectedNodes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809362)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809362)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the constant column spacing between the
        ///                disconnected nodes. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809364)]
        int disconnectedNodesConstantColumnSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809364)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809364)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the constant row spacing between the
        ///                disconnected nodes. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809366)]
        int disconnectedNodesConstantRowSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809366)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809366)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the layout style for arranging the
        ///                disconnected nodes on the basic layout plane. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809368)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDisconnectedLayoutStyle disconnectedNodesLayoutStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809368)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809368)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the layout style that will be applied to
        ///                the disconnected nodes in order to compress them. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809370)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDisconnectedPackingStyle disconnectedNodesPackingStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809370)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809370)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the proportional column spacing between the
        ///                disconnected nodes. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809372)]
        short disconnectedNodesProportionalColumnSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809372)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809372)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the proportional row spacing between the
        ///                disconnected nodes. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809374)]
        short disconnectedNodesProportionalRowSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809374)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809374)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the tiling style how to package the
        ///                disconnected nodes by tiling. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809376)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDisconnectedTilingStyle disconnectedNodesTilingStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809376)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809376)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Specifies a method in order to determine labeling positions
        ///                on circular edges in the course of the layout. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809378)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSLabelingQuality labelingQuality { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809378)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809378)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the layout style for arranging the nodes on
        ///                concentric circles. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809380)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle layoutStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809380)]
            get; }

  
        /// <summary>
        ///                Returns false if connector is not allowed to change its rank. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809381)]
        bool getConnectorMovable([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSConnector connector);

  
        /// <summary>
        ///                If movable==true, connector is allowed to jump to upper ranks in order to prevent edge crossings. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809382)]
        bool setConnectorMovable([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSConnector connector, [System.Runtime.InteropServices.In] bool movable);

  
        /// <summary>
        ///                Defines the spacing between multiple edges. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809383)]
        int multiEdgeSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809383)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809383)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the graph to be processed by the associated
        ///                layout controller. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809385)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809385)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809385)]
            [param:System.Runtime.InteropServices.In]
            [param:System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set; }

  
        /// <summary>
        ///                Defines whether components are staggered. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809387)]
        bool staggerComponents { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809387)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809387)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the distance by which components shall be staggered. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809389)]
        int staggerComponentsBy { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809389)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809389)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                If true, disconnected nodes are staggered. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809391)]
        bool staggerDisconnectedNodes { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809391)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809391)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the distance by which disconnected nodes shall
        ///                be staggered. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809393)]
        int staggerDisconnectedNodesBy { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809393)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809393)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                If true, disconnected nodes are tiled by name. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809395)]
        bool tileDisconnectedNodesByName { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809395)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809395)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines whether the graph is treated as undirected. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610809397)]
        bool undirected { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809397)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610809397)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the balance of the layout. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874880)]
        double balance { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874880)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874880)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the layout style used for arranging the outer
        ///                clusters. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874882)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle clusterLayoutStyle { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874882)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874882)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the sizes of the clusters in relation to each other. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874884)]
        double clusterSizeFactor { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874884)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874884)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the space between the circles of outer cluster. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874886)]
        double clusterSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874886)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874886)]
            [param:System.Runtime.InteropServices.In]
            set; }

        /// <summary>
        ///                Returns the cost of an edge to be put in a cluster. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874888)]
        int getEdgeCost([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDEdge edge);

  
        /// <summary>
        ///                Sets the cost of an edge to be put in a cluster. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874889)]
        int setEdgeCost([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDEdge edge, [System.Runtime.InteropServices.In] int cost);

  
        /// <summary>
        ///                Defines the maximum number of clusters to be identified. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874890)]
        int maxNumberOfClusters { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874890)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874890)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the minimum number of clusters to be identified. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874892)]
        int minNumberOfClusters { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874892)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874892)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines the space between node circles. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874894)]
        int nodeSpacing { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874894)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874894)]
            [param:System.Runtime.InteropServices.In]
            set; }

  
        /// <summary>
        ///                Defines a quality factor for the layout algorithm. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874896)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutQuality quality { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874896)]
            get; [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610874896)]
            [param:System.Runtime.InteropServices.In]
            set; }

        /// <summary>
        ///                Marks the layout style as current layout style of its parent object. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874898)]
        void setAsCurrentLayoutStyle();

  
        /// <summary>
        ///                Returns the layout weight of a node. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874899)]
        int getNodeWeight([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);

  
        /// <summary>
        ///                Sets the layout weight of a node. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610874900)]
        int setNodeWeight([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node, [System.Runtime.InteropServices.In] int weight);
    }
}

#pragma warning restore 1591
