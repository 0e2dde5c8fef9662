/*
 * Declares a COM interop view of a node object implemented in unmanaged code. Because the
 * interface is marked ComImport with a fixed GUID, the runtime supplies no implementation, and
 * every member call is forwarded through a COM interface pointer obtained elsewhere. Extending
 * ITSDNode, it groups type tests, connectivity (degrees, edge lists, edge transfers), geometry
 * (position, size, bounds), hide, fold and expand operations over neighbours, labels and
 * connectors, and display hooks such as mouse handlers, views, tooltip and url text. Strings cross
 * as BSTRs, object arguments as interface pointers and userObject as a VARIANT. Members are bound
 * both by vtable slot and by DispId, so their order and DispId values must stay in step with the
 * unmanaged type library.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;

  /// <summary>
  /// Casting a COM object to this interface makes the runtime QueryInterface for the GUID below,
  /// and the cast throws InvalidCastException if the object lacks it. With no InterfaceType
  /// attribute the interface is dual. Early-bound calls therefore use vtable slots placed after the
  /// IUnknown and IDispatch methods, in the order members are declared here. Inserting, removing or
  /// reordering a member shifts every later slot and sends calls to the wrong unmanaged method.
  /// </summary>
  [ComImport]
  [Guid("37970C08-65EE-43AE-9B40-34D66994FA48")]
  [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
  public interface ITSENode : ITSDNode
  {
    /// <summary>
    /// Only a get accessor is declared, so managed code can read ID but has no COM property-put to
    /// change it.
    /// </summary>
    [DispId(1610743808)]
    int ID { [DispId(1610743808), MethodImpl(MethodImplOptions.InternalCall)] get; }

    /// <summary>
    /// The type tests run from here through isPathNode. Each takes no arguments, has its own DispId
    /// and returns the bool reported by the unmanaged object, so a caller can probe what kind of
    /// object a node pointer refers to.
    /// </summary>
    [DispId(1610809344), MethodImpl(MethodImplOptions.InternalCall)]
    bool isConnector();

    [DispId(1610809345), MethodImpl(MethodImplOptions.InternalCall)]
    bool isConnectorLabel();

    [DispId(1610809346), MethodImpl(MethodImplOptions.InternalCall)]
    bool isEdge();

    [DispId(1610809347), MethodImpl(MethodImplOptions.InternalCall)]
    bool isEdgeLabel();

    [DispId(1610809348), MethodImpl(MethodImplOptions.InternalCall)]
    bool isGraph();

    [DispId(1610809349), MethodImpl(MethodImplOptions.InternalCall)]
    bool isGraphLabel();

    [DispId(1610809350), MethodImpl(MethodImplOptions.InternalCall)]
    bool isGraphManager();

    [DispId(1610809351), MethodImpl(MethodImplOptions.InternalCall)]
    bool isLabel();

    [DispId(1610809352), MethodImpl(MethodImplOptions.InternalCall)]
    bool isNode();

    [DispId(1610809353), MethodImpl(MethodImplOptions.InternalCall)]
    bool isNodeLabel();

    [DispId(1610809354), MethodImpl(MethodImplOptions.InternalCall)]
    bool isPathEdge();

    [DispId(1610809355), MethodImpl(MethodImplOptions.InternalCall)]
    bool isPathNode();

    /// <summary>
    /// The get and set accessors share one DispId. Late-bound callers tell them apart by invoke
    /// kind (property get versus property put) rather than by separate ids. The same pattern holds
    /// for every read-write property below.
    /// </summary>
    [DispId(1610809356)]
    int userField { [DispId(1610809356), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1610809356), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

    /// <summary>
    /// Marshalled as a VARIANT, so a value or any COM object can be stored here; a managed object is
    /// exposed through its COM-callable wrapper. Callers must cast the result back to the interface
    /// they expect.
    /// </summary>
    [DispId(1610809358)]
    object userObject { 
      [DispId(1610809358), MethodImpl(MethodImplOptions.InternalCall)] 
      [return: MarshalAs(UnmanagedType.Struct)] 
      get; 
      [DispId(1610809358), MethodImpl(MethodImplOptions.InternalCall)] 
      [param: In, MarshalAs(UnmanagedType.Struct)] 
      set; 
    }

    /// <summary>
    /// The child graph can be read through childGraph, but that property has no setter. Assigning
    /// one goes through setChildGraph, which also reports a bool result.
    /// </summary>
    [DispId(1610874880), MethodImpl(MethodImplOptions.InternalCall)]
    bool hasChildGraph();

    [DispId(1610874881), MethodImpl(MethodImplOptions.InternalCall)]
    bool setChildGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph childGraph);

    [DispId(1610874882)]
    ITSGraph childGraph { [DispId(1610874882), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    /// <summary>
    /// The degree counts are read-only ints computed on the unmanaged side; nothing here caches
    /// them between calls.
    /// </summary>
    [DispId(1610940416)]
    int degree { [DispId(1610940416), MethodImpl(MethodImplOptions.InternalCall)] get; }

    [DispId(1610940417)]
    int inDegree { [DispId(1610940417), MethodImpl(MethodImplOptions.InternalCall)] get; }

    [DispId(1610940418)]
    int outDegree { [DispId(1610940418), MethodImpl(MethodImplOptions.InternalCall)] get; }

    /// <summary>
    /// Each read returns a runtime callable wrapper over an ITSDList pointer. The wrapper holds a
    /// COM reference until it is collected or explicitly released. The same applies to outEdgeList,
    /// ownerGraph and the other interface-typed getters.
    /// </summary>
    [DispId(1610940419)]
    ITSDList inEdgeList { [DispId(1610940419), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    /// <summary>
    /// A managed null assigned here crosses as a null BSTR, and any string crosses as a
    /// length-prefixed BSTR.
    /// </summary>
    [DispId(1610940420)]
    string name { 
      [DispId(1610940420), MethodImpl(MethodImplOptions.InternalCall)] 
      [return: MarshalAs(UnmanagedType.BStr)] 
      get; 
      [DispId(1610940420), MethodImpl(MethodImplOptions.InternalCall)] 
      [param: In, MarshalAs(UnmanagedType.BStr)] 
      set; 
    }

    [DispId(1610940422)]
    ITSDList outEdgeList { [DispId(1610940422), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    [DispId(1610940423)]
    ITSGraph ownerGraph { [DispId(1610940423), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    /// <summary>
    /// The three transfer methods accept ITSNode rather than ITSENode, so any object exposing that
    /// interface can be passed as the source.
    /// </summary>
    [DispId(1610940424), MethodImpl(MethodImplOptions.InternalCall)]
    void transferInEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);

    [DispId(1610940425), MethodImpl(MethodImplOptions.InternalCall)]
    void transferIncidentEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);

    [DispId(1610940426), MethodImpl(MethodImplOptions.InternalCall)]
    void transferOutEdges([In, MarshalAs(UnmanagedType.Interface)] ITSNode fromTransferNode);

    /// <summary>
    /// C# compiles the default for inOwnCoordSystem into each call site. Changing a default in this
    /// file affects only callers that are recompiled. The same flag with a false default recurs on
    /// move, moveTo, resize, addConnector and the bounds methods.
    /// </summary>
    [DispId(1611005952), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSRect getBoundingRect([In] bool inOwnCoordSystem = false);

    [DispId(1611005953), MethodImpl(MethodImplOptions.InternalCall)]
    bool hidden();

    /// <summary>
    /// move takes offsets while moveTo takes target coordinates. Both return a bool from the
    /// unmanaged side instead of throwing, so callers must check it to detect a refused move.
    /// </summary>
    [DispId(1611005954), MethodImpl(MethodImplOptions.InternalCall)]
    bool move([In] int dx, [In] int dy, [In] bool inOwnCoordSystem = false);

    [DispId(1611005955), MethodImpl(MethodImplOptions.InternalCall)]
    bool moveTo([In] int x, [In] int y, [In] bool inOwnCoordSystem = false);

    [DispId(1611005956)]
    int x { [DispId(1611005956), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1611005956), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

    [DispId(1611005958)]
    int y { [DispId(1611005958), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1611005958), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

    /// <summary>
    /// perMilX and perMilY are 16-bit shorts (VT_I2), while the offsets are 32-bit ints. All five
    /// arguments are optional, so addConnector() with no arguments is a valid call.
    /// </summary>
    [DispId(1611071488), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSConnector addConnector([In] short perMilX = 0, [In] short perMilY = 0, [In] int offsetX = 0, [In] int offsetY = 0, [In] bool inOwnCoordSystem = false);

    [DispId(1611071489), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSNodeLabel addLabel([In, MarshalAs(UnmanagedType.BStr)] string labelString = "");

    /// <summary>
    /// Unlike the find* methods, which work on a list the caller supplies, this method hands back a
    /// list interface of its own.
    /// </summary>
    [DispId(1611071490), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSDList buildIncidentHiddenEdgeList();

    /// <summary>
    /// collapse and expand act and return a bool outcome. collapsed and expanded only query state,
    /// so callers can test before acting.
    /// </summary>
    [DispId(1611071491), MethodImpl(MethodImplOptions.InternalCall)]
    bool collapse();

    [DispId(1611071492), MethodImpl(MethodImplOptions.InternalCall)]
    bool collapsed();

    [DispId(1611071493), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSDList connectorList();

    [DispId(1611071494), MethodImpl(MethodImplOptions.InternalCall)]
    void discardAllConnectorLabels();

    [DispId(1611071495), MethodImpl(MethodImplOptions.InternalCall)]
    void discardAllConnectors();

    [DispId(1611071496), MethodImpl(MethodImplOptions.InternalCall)]
    void discardAllLabels();

    [DispId(1611071497), MethodImpl(MethodImplOptions.InternalCall)]
    void discardAllNodeLabels();

    /// <summary>
    /// The discard methods return nothing, whereas removeConnector and removeLabel return the
    /// interface they were given. Code that needs the object afterwards must use the remove form.
    /// </summary>
    [DispId(1611071498), MethodImpl(MethodImplOptions.InternalCall)]
    void discardConnector([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);

    [DispId(1611071499), MethodImpl(MethodImplOptions.InternalCall)]
    void discardLabel([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label);

    [DispId(1611071500), MethodImpl(MethodImplOptions.InternalCall)]
    bool expand();

    [DispId(1611071501), MethodImpl(MethodImplOptions.InternalCall)]
    bool expanded();

    /// <summary>
    /// [In] on the list arguments means only the pointers travel inward and nothing is marshalled
    /// back. Any results reach the caller solely through changes the callee makes to those same
    /// list objects. foundEdgeList may be omitted, and depth defaults to -2 and undirected to
    /// false, values passed through unchanged to the unmanaged side. The other find methods share
    /// this shape.
    /// </summary>
    [DispId(1611071502), MethodImpl(MethodImplOptions.InternalCall)]
    void findChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);

    [DispId(1611071503), MethodImpl(MethodImplOptions.InternalCall)]
    void findHiddenAndUnhiddenChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [In, Optional, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);

    [DispId(1611071504), MethodImpl(MethodImplOptions.InternalCall)]
    void findHiddenAndUnhiddenParents([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [In, Optional, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);

    [DispId(1611071505), MethodImpl(MethodImplOptions.InternalCall)]
    void findHiddenChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [In, Optional, MarshalAs(UnmanagedType.Interface)] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);

    [DispId(1611071506), MethodImpl(MethodImplOptions.InternalCall)]
    void findHiddenParents([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [Optional, MarshalAs(UnmanagedType.Interface), In] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);

    [DispId(1611071507), MethodImpl(MethodImplOptions.InternalCall)]
    void findParents([In, MarshalAs(UnmanagedType.Interface)] ITSDList foundNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList foundEdgeList, [In] int depth = -2, [In] bool undirected = false);

    /// <summary>
    /// preserveCenter and preserveTransform default to false, but allowNodeToBeSmaller defaults to
    /// true. A call with no arguments therefore still allows the node to shrink.
    /// </summary>
    [DispId(1611071508), MethodImpl(MethodImplOptions.InternalCall)]
    bool fitToNestedGraph([In] bool preserveCenter = false, [In] bool preserveTransform = false, [In] bool allowNodeToBeSmaller = true);

    /// <summary>
    /// The depth default of -2 is written with Optional and DefaultParameterValue rather than "=
    /// -2". For C# callers this is equivalent to the form used by findChildren. folderNode and
    /// foldGraph are required and come first. includeSelf and keepHidden default to true,
    /// undirected to false, and the folded lists may be omitted.
    /// </summary>
    [DispId(1611071509), MethodImpl(MethodImplOptions.InternalCall)]
    bool foldChildren([In, MarshalAs(UnmanagedType.Interface)] ITSDNode folderNode, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph foldGraph, [Optional, DefaultParameterValue(-2), In] int depth, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList foldedNodeList, [Optional, MarshalAs(UnmanagedType.Interface), In] ITSDList foldedEdgeList, [In] bool includeSelf = true, [In] bool keepHidden = true, [In] bool undirected = false);

    [DispId(1611071510), MethodImpl(MethodImplOptions.InternalCall)]
    bool foldParents([In, MarshalAs(UnmanagedType.Interface)] ITSDNode folderNode, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph foldGraph, [In, Optional, DefaultParameterValue(-2)] int depth, [Optional, MarshalAs(UnmanagedType.Interface), In] ITSDList foldedNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList foldedEdgeList, [In] bool includeSelf = true, [In] bool keepHidden = true, [In] bool undirected = false);

    [DispId(1611071511)]
    bool forceClipping { [DispId(1611071511), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1611071511), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

    /// <summary>
    /// The three include flags have no defaults and must always be passed; only inOwnCoordSystem
    /// can be left out.
    /// </summary>
    [DispId(1611071513), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSRect getBoundingRectWithSubObjects([In] bool includeNodeLabels, [In] bool includeConnectors, [In] bool includeConnectorLabels, [In] bool inOwnCoordSystem = false);

    [DispId(1611071514), MethodImpl(MethodImplOptions.InternalCall)]
    bool hasConnectorLabels();

    [DispId(1611071515), MethodImpl(MethodImplOptions.InternalCall)]
    bool hasConnectors();

    [DispId(1611071516), MethodImpl(MethodImplOptions.InternalCall)]
    bool hasLabels();

    [DispId(1611071517)]
    int height { [DispId(1611071517), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1611071517), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

    /// <summary>
    /// Every parameter is optional, so hideChildren() hides with depth -2, findUnhiddenOnly true
    /// and undirected false. The node and edge lists follow the same [In] rule as the find methods.
    /// hideParents mirrors this signature.
    /// </summary>
    [DispId(1611071519), MethodImpl(MethodImplOptions.InternalCall)]
    void hideChildren([In, Optional, DefaultParameterValue(-2)] int depth, [Optional, MarshalAs(UnmanagedType.Interface), In] ITSDList hiddenNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList hiddenEdgeList, [In] bool findUnhiddenOnly = true, [In] bool undirected = false);

    [DispId(1611071520), MethodImpl(MethodImplOptions.InternalCall)]
    void hideParents([In, DefaultParameterValue(-2), Optional] int depth, [In, Optional, MarshalAs(UnmanagedType.Interface)] ITSDList hiddenNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList hiddenEdgeList, [In] bool findUnhiddenOnly = true, [In] bool undirected = false);

    /// <summary>
    /// insertConnector and insertLabel take an existing object and return an interface of the same
    /// type, in contrast to addConnector and addLabel, which build one from plain values.
    /// </summary>
    [DispId(1611071521), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSConnector insertConnector([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);

    [DispId(1611071522), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSNodeLabel insertLabel([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label);

    [DispId(1611071523)]
    bool isFolderNode { [DispId(1611071523), MethodImpl(MethodImplOptions.InternalCall)] get; }

    [DispId(1611071524)]
    int numberOfConnectors { [DispId(1611071524), MethodImpl(MethodImplOptions.InternalCall)] get; }

    [DispId(1611071525)]
    int numberOfLabels { [DispId(1611071525), MethodImpl(MethodImplOptions.InternalCall)] get; }

    [DispId(1611071526)]
    ITSDGraph foldGraph { [DispId(1611071526), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    [DispId(1611071527)]
    ITSDList labelList { [DispId(1611071527), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    [DispId(1611071528)]
    ITSDGraph nestedGraph { [DispId(1611071528), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    [DispId(1611071529)]
    ITSShape shape { 
      [DispId(1611071529), MethodImpl(MethodImplOptions.InternalCall)] 
      [return: MarshalAs(UnmanagedType.Interface)] 
      get; 
      [DispId(1611071529), MethodImpl(MethodImplOptions.InternalCall)] 
      [param: In, MarshalAs(UnmanagedType.Interface)] 
      set; 
    }

    [DispId(1611071531), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSConnector removeConnector([In, MarshalAs(UnmanagedType.Interface)] ITSConnector connector);

    [DispId(1611071532), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSNodeLabel removeLabel([In, MarshalAs(UnmanagedType.Interface)] ITSNodeLabel label);

    [DispId(1611071533), MethodImpl(MethodImplOptions.InternalCall)]
    void reorganizeReflexiveEdges();

    /// <summary>
    /// resize takes both dimensions in one call and returns a bool. The width and height properties
    /// set one dimension at a time and report no outcome.
    /// </summary>
    [DispId(1611071534), MethodImpl(MethodImplOptions.InternalCall)]
    bool resize([In] int width, [In] int height, [In] bool inOwnCoordSystem = false);

    /// <summary>
    /// Both lists are optional and keepHidden defaults to true, so unfold() with no arguments is
    /// valid.
    /// </summary>
    [DispId(1611071535), MethodImpl(MethodImplOptions.InternalCall)]
    bool unfold([In, Optional, MarshalAs(UnmanagedType.Interface)] ITSDList unfoldedNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList unfoldedEdgeList, [In] bool keepHidden = true);

    /// <summary>
    /// unhideChildren, unlike hideChildren, has no findUnhiddenOnly flag. Its last default is
    /// undirected, false.
    /// </summary>
    [DispId(1611071536), MethodImpl(MethodImplOptions.InternalCall)]
    void unhideChildren([In, Optional, DefaultParameterValue(-2)] int depth, [MarshalAs(UnmanagedType.Interface), In, Optional] ITSDList unhiddenNodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList unhiddenEdgeList, [In] bool undirected = false);

    /// <summary>
    /// Takes and returns ITSDEdge, so the caller gets an edge interface back from the same call
    /// that names it.
    /// </summary>
    [DispId(1611071537), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSDEdge unhideIncidentEdge([In, MarshalAs(UnmanagedType.Interface)] ITSDEdge incidentEdge);

    [DispId(1611071538), MethodImpl(MethodImplOptions.InternalCall)]
    void unhideParents([In, Optional, DefaultParameterValue(-2)] int depth, [In, Optional, MarshalAs(UnmanagedType.Interface)] ITSDList unhiddenNodeList, [Optional, MarshalAs(UnmanagedType.Interface), In] ITSDList unhiddenEdgeList, [In] bool undirected = false);

    [DispId(1611071539)]
    int width { [DispId(1611071539), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1611071539), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

    [DispId(1611137024), MethodImpl(MethodImplOptions.InternalCall)]
    void addDefaultConnectors();

    /// <summary>
    /// The result is the extended ITSEConnector rather than the ITSConnector returned by
    /// addConnector. A drawing-layer info object must be passed alongside the point, as it must for
    /// the two intersects tests.
    /// </summary>
    [DispId(1611137025), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSEConnector getAssociatedConnector([In, MarshalAs(UnmanagedType.Interface)] ITSPoint point, [In, MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);

    /// <summary>
    /// All four include flags default to false, so getViewBounds() with no arguments covers only
    /// what the node itself reports.
    /// </summary>
    [DispId(1611137026), MethodImpl(MethodImplOptions.InternalCall)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ITSRect getViewBounds([In] bool includeIncidentEdges = false, [In] bool includeNodeLabels = false, [In] bool includeConnectorLabels = false, [In] bool includeEdgeLabels = false);

    [DispId(1611137027), MethodImpl(MethodImplOptions.InternalCall)]
    void hasDefaultConnectors();

    /// <summary>
    /// The parameter shares the method's name, which C# allows because the parameter is scoped to
    /// the signature.
    /// </summary>
    [DispId(1611137028), MethodImpl(MethodImplOptions.InternalCall)]
    bool intersectsPoint([In, MarshalAs(UnmanagedType.Interface)] ITSPoint intersectsPoint, [In, MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);

    [DispId(1611137029), MethodImpl(MethodImplOptions.InternalCall)]
    bool intersectsRect([In, MarshalAs(UnmanagedType.Interface)] ITSRect rect, [In, MarshalAs(UnmanagedType.Interface)] ITSEDrawingLayerInfo drawingLayerInfo);

    /// <summary>
    /// handled is marshalled [In, Out] by reference. The caller's value goes in and whatever the
    /// callee writes comes back, so the caller can see whether the node consumed the event. As a C#
    /// ref argument it must be assigned before the call. The right-button and double-click handlers
    /// follow the same contract.
    /// </summary>
    [DispId(1611137030), MethodImpl(MethodImplOptions.InternalCall)]
    void onLeftMouseButtonDown([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);

    [DispId(1611137031), MethodImpl(MethodImplOptions.InternalCall)]
    void onRightMouseButtonDown([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);

    [DispId(1611137032), MethodImpl(MethodImplOptions.InternalCall)]
    void onDoubleClick([In, MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In, Out] ref bool handled);

    /// <summary>
    /// addHTTP defaults to true. The bool result is the only signal of the outcome returned to
    /// managed code.
    /// </summary>
    [DispId(1611137033), MethodImpl(MethodImplOptions.InternalCall)]
    bool openURL([In] bool addHTTP = true);

    /// <summary>
    /// collapsedView, expandedView and view are read-only interface getters. Views are supplied
    /// through attachView rather than by assignment.
    /// </summary>
    [DispId(1611137034)]
    ITSENodeView collapsedView { [DispId(1611137034), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    [DispId(1611137035)]
    ITSENodeView expandedView { [DispId(1611137035), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }

    /// <summary>
    /// selected and visible are plain read-write bools. visible has its own DispId, separate from
    /// the hidden() method above.
    /// </summary>
    [DispId(1611137036)]
    bool selected { [DispId(1611137036), MethodImpl(MethodImplOptions.InternalCall)] get; [DispId(1611137036), MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

    [DispId(1611137038)]
    bool visible { 
      [DispId(1611137038), MethodImpl(MethodImplOptions.InternalCall)] 
      get; 
      [DispId(1611137038), MethodImpl(MethodImplOptions.InternalCall)] 
      [param: In] 
      set; 
    }

    [DispId(1611137040), MethodImpl(MethodImplOptions.InternalCall)]
    void setupFromView();

    /// <summary>
    /// toolTipText and url are read-write BSTR properties with the same null and string marshalling
    /// as name.
    /// </summary>
    [DispId(1611137041)]
    string toolTipText { [DispId(1611137041), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1611137041), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

    [DispId(1611137043)]
    string url { [DispId(1611137043), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1611137043), MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

    /// <summary>
    /// setupFromView defaults to true. The parameter shares its name with the setupFromView()
    /// method declared above, which can also be called separately.
    /// </summary>
    [DispId(1611137045), MethodImpl(MethodImplOptions.InternalCall)]
    void attachView([In, MarshalAs(UnmanagedType.Interface)] ITSENodeView nodeView, [In] bool setupFromView = true);

    [DispId(1611137046)]
    ITSENodeView view { [DispId(1611137046), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
  }
}
