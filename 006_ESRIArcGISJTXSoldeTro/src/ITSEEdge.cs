/*
 * Declares a COM dual interface through which managed code calls an edge object that lives on the
 * COM side; no member has a managed body, so each call is forwarded by the runtime to the object's
 * own implementation. Callers get this interface by casting a COM object they already hold, and
 * the runtime asks that object for the interface by the GUID below. Members fall into groups: type
 * tests, user data, child-graph and node links, geometry and bends, labels, and view and mouse
 * handling. The members must stay in this order, because the order sets the COM slot each call
 * goes to.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System;
    
    
    /// <summary>
    /// Casting a COM object to this interface asks that object for the interface by this GUID, and
    /// the cast throws InvalidCastException if the object declines it, so the GUID must match the
    /// one the COM side publishes. FDual together with FDispatchable lets late-bound callers reach
    /// each member by its DispId, while early-bound calls use slot order.
    /// </summary>
    [ComImport()]
    [Guid("07E00CBA-C943-41DA-A5ED-EAD288FFBC3A")]
    [TypeLibType((TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable))]
    public interface ITSEEdge : ESRI.ArcGIS.JTX.SoldeTro.ITSDEdge {
        
        /// <summary>
        /// Although ITSEEdge extends ITSDEdge, the runtime builds this interface's slots only from
        /// the members declared in this body, in the order written. Moving, adding or removing a
        /// member shifts every later slot, and calls then reach the wrong native function.
        /// </summary>
        [DispId(1610743808)]
        int ID {
            // InternalCall marks the accessor as having no managed body; the call is passed
            // straight to the COM object.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610743808)]
            get;
        }
        
        /// <summary>
        /// The run of is… tests returns bool in its default COM form. If the COM call returns a
        /// failure HRESULT, the runtime throws it as an exception instead of returning false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809344)]
        bool isConnector();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809345)]
        bool isConnectorLabel();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809346)]
        bool isEdge();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809347)]
        bool isEdgeLabel();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809348)]
        bool isGraph();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809349)]
        bool isGraphLabel();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809350)]
        bool isGraphManager();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809351)]
        bool isLabel();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809352)]
        bool isNode();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809353)]
        bool isNodeLabel();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809354)]
        bool isPathEdge();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610809355)]
        bool isPathNode();
        
        /// <summary>
        /// Read-write property: the getter and the setter each take their own slot, getter first,
        /// and both use the property's DispId. Keep the two accessors adjacent and in this order.
        /// </summary>
        [DispId(1610809356)]
        int userField {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809356)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809356)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Marshalled as a VARIANT. A value or any COM object can be stored, and callers must query
        /// an object for the interface they need.
        /// </summary>
        [DispId(1610809358)]
        object userObject {
            // The getter converts the VARIANT the object returns into a managed object, so callers
            // must cast or type-test the result before they use it.
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Struct)]
            [DispId(1610809358)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610809358)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Struct)]
            set;
        }
        
        /// <summary>
        /// Returns only a flag; the graph itself is read from the childGraph property declared
        /// further down.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610874880)]
        bool hasChildGraph();
        
        /// <summary>
        /// The graph is passed as a COM interface pointer, and the bool result comes back as the
        /// call's return value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610874881)]
        bool setChildGraph([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSGraph childGraph);
        
        [DispId(1610874882)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraph childGraph {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1610874882)]
            get;
        }
        
        /// <summary>
        /// Both nodes are passed as interface pointers in the order declared, source first and
        /// target second; that order is part of the COM signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610940416)]
        bool connect([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode sourceNode, [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSNode targetNode);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610940417)]
        bool connected();
        
        /// <summary>
        /// The four link calls take no arguments and return only a flag, so callers learn the
        /// outcome from the bool or from an exception on a failure HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610940418)]
        bool disconnect();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610940419)]
        bool disconnected();
        
        /// <summary>
        /// Undirected is optional: C# callers that omit it pass false, through
        /// DefaultParameterValue.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1610940420)]
        bool isMultiEdge([In()] [Optional()] [DefaultParameterValue(false)] bool undirected);
        
        /// <summary>
        /// Strings cross as BSTRs in both directions; the runtime allocates and frees the native
        /// copy on each call.
        /// </summary>
        [DispId(1610940421)]
        string name {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(1610940421)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610940421)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// This and the three properties after it are get-only, so each takes a single slot and
        /// cannot be assigned from managed code.
        /// </summary>
        [DispId(1610940423)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraph nearestCommonGraph {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1610940423)]
            get;
        }
        
        [DispId(1610940424)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSGraph ownerGraph {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1610940424)]
            get;
        }
        
        [DispId(1610940425)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSNode sourceNode {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1610940425)]
            get;
        }
        
        [DispId(1610940426)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSNode targetNode {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1610940426)]
            get;
        }
        
        /// <summary>
        /// Read-only flag with no setter slot.
        /// </summary>
        [DispId(1610940427)]
        bool reflexive {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1610940427)]
            get;
        }
        
        /// <summary>
        /// When inOwnCoordSystem is omitted, false is passed, as with every other optional
        /// inOwnCoordSystem flag in this interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611005952)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRect([In()] [Optional()] [DefaultParameterValue(false)] bool inOwnCoordSystem);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611005953)]
        bool hidden();
        
        /// <summary>
        /// The point is given as two int coordinates followed by the optional coordinate-system
        /// flag; the new ITSPNode comes back as an interface pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071488)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPNode addBend([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge pathEdge, [In()] int pointX, [In()] int pointY, [In()] [Optional()] [DefaultParameterValue(false)] bool inOwnCoordSystem);
        
        /// <summary>
        /// Like addBend, but anchored on an existing path node rather than a path edge; the
        /// argument types differ only in that first parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071489)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPNode addBendAfter([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPNode pathNode, [In()] int pointX, [In()] int pointY, [In()] [Optional()] [DefaultParameterValue(false)] bool inOwnCoordSystem);
        
        /// <summary>
        /// The label text is optional and crosses as a BSTR, and the new label is returned as an
        /// ITSEdgeLabel.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071490)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel addLabel([In()] [MarshalAs(UnmanagedType.BStr)] [Optional()] [DefaultParameterValue("")] string labelString);
        
        /// <summary>
        /// Both build… methods return an ITSDList; the element type is not fixed by this signature,
        /// so callers must cast the list's contents.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071491)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildPointList();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071492)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList buildPathNodeList();
        
        /// <summary>
        /// Read-write flag: the getter slot comes first, then the setter slot.
        /// </summary>
        [DispId(1611071493)]
        bool clipSourceSide {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071493)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071493)]
            [param: In()]
            set;
        }
        
        [DispId(1611071495)]
        bool clipTargetSide {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071495)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071495)]
            [param: In()]
            set;
        }
        
        /// <summary>
        /// Get-only here, unlike the two clip flags above it.
        /// </summary>
        [DispId(1611071497)]
        bool desiredOrthogonalRouting {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071497)]
            get;
        }
        
        /// <summary>
        /// A void method still returns an HRESULT on the COM side, so a failure surfaces as an
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071498)]
        void discardAllBends();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071499)]
        void discardAllLabels();
        
        /// <summary>
        /// The path node to drop is passed as an interface pointer; the bool result is the only
        /// report of the outcome besides an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071500)]
        bool discardBend([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSPNode pathNode);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071501)]
        void discardLabel([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel label);
        
        /// <summary>
        /// Takes the same optional coordinate flag as getBoundingRect and returns its own ITSRect.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071502)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRectWithPathNodesAndLabels([In()] [Optional()] [DefaultParameterValue(false)] bool inOwnCoordSystem);
        
        /// <summary>
        /// getSourcePoint and getTargetPoint share one shape: an optional coordinate flag in, an
        /// ITSPoint out.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071503)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPoint getSourcePoint([In()] [Optional()] [DefaultParameterValue(false)] bool inOwnCoordSystem);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071504)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPoint getTargetPoint([In()] [Optional()] [DefaultParameterValue(false)] bool inOwnCoordSystem);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071505)]
        bool hasBends();
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071506)]
        bool hasLabels();
        
        /// <summary>
        /// insertLabel takes a label object already created elsewhere, whereas addLabel takes text;
        /// both return an ITSEdgeLabel.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071507)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel insertLabel([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel label);
        
        [DispId(1611071508)]
        bool isMetaEdge {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071508)]
            get;
        }
        
        /// <summary>
        /// The two counts are read-only ints and have no setters.
        /// </summary>
        [DispId(1611071509)]
        int numberOfBends {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071509)]
            get;
        }
        
        [DispId(1611071510)]
        int numberOfLabels {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071510)]
            get;
        }
        
        [DispId(1611071511)]
        bool orthogonalRouting {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071511)]
            get;
        }
        
        /// <summary>
        /// The list is handed back as an ITSDList interface pointer and has no setter here.
        /// </summary>
        [DispId(1611071512)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDList labelList {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1611071512)]
            get;
        }
        
        /// <summary>
        /// Connector properties can be both read and assigned; the setter passes an interface
        /// pointer, and its slot follows the getter's.
        /// </summary>
        [DispId(1611071513)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnector sourceConnector {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1611071513)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071513)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// Get-only and typed as ITSPEdge, in contrast to the connector properties beside it.
        /// </summary>
        [DispId(1611071515)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge sourceEdge {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1611071515)]
            get;
        }
        
        [DispId(1611071516)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnector targetConnector {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1611071516)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611071516)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }
        
        [DispId(1611071518)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge targetEdge {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1611071518)]
            get;
        }
        
        /// <summary>
        /// Takes and returns an ITSEdgeLabel, so the caller keeps a reference to the label the call
        /// hands back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611071519)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel removeLabel([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEdgeLabel label);
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071520)]
        void repairOrthogonalRouting();
        
        /// <summary>
        /// The points go in as one ITSDList rather than as coordinate pairs, followed by the
        /// optional coordinate flag.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611071521)]
        bool reroute([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList pointList, [In()] [Optional()] [DefaultParameterValue(false)] bool inOwnCoordSystem);
        
        /// <summary>
        /// Unlike the other rectangle getters, includeEdgeLabels is required and has no default.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611137024)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getViewBounds([In()] bool includeEdgeLabels);
        
        /// <summary>
        /// handled is marked In and Out: the caller's value is sent in, and whatever the object
        /// writes is copied back into the caller's variable. Callers should therefore set it before
        /// the call and read it afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611137025)]
        void onLeftMouseButtonDown([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphDisplay graphDisplay, [In()] [Out()] ref bool handled);
        
        /// <summary>
        /// Same handled in-and-out pattern as the left-button handler, with the same
        /// ITSEGraphDisplay argument.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611137026)]
        void onRightMouseButtonDown([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphDisplay graphDisplay, [In()] [Out()] ref bool handled);
        
        /// <summary>
        /// Same handled in-and-out pattern for double clicks.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611137027)]
        void onDoubleClick([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphDisplay graphDisplay, [In()] [Out()] ref bool handled);
        
        /// <summary>
        /// addHTTP defaults to true, the only optional flag here whose default is not false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611137028)]
        bool openURL([In()] [Optional()] [DefaultParameterValue(true)] bool addHTTP);
        
        /// <summary>
        /// Typed as ITSEGraph, while ownerGraph and nearestCommonGraph are typed as ITSGraph.
        /// </summary>
        [DispId(1611137029)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph logicalOwnerGraph {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1611137029)]
            get;
        }
        
        /// <summary>
        /// The tolerance defaults to 0 when omitted, and the point is given as two ints, as in
        /// addBend.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611137030)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPEdge pathEdgeAtPoint([In()] int pointX, [In()] int pointY, [In()] [Optional()] [DefaultParameterValue(0)] int logicalHitTolerance);
        
        /// <summary>
        /// Same point-and-tolerance signature as pathEdgeAtPoint, but the result is an ITSPNode.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [DispId(1611137031)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSPNode pathNodeAtPoint([In()] int pointX, [In()] int pointY, [In()] [Optional()] [DefaultParameterValue(0)] int logicalHitTolerance);
        
        /// <summary>
        /// The setter puts [param: In()] ahead of DispId; attribute order has no effect on
        /// marshalling or on slot order.
        /// </summary>
        [DispId(1611137032)]
        bool selected {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611137032)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [DispId(1611137032)]
            set;
        }
        
        [DispId(1611137034)]
        bool visible {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [DispId(1611137034)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [DispId(1611137034)]
            set;
        }
        
        /// <summary>
        /// Takes no arguments and returns nothing, so a failure shows only as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611137036)]
        void setupFromView();
        
        /// <summary>
        /// tooltip and url are read-write BSTR properties laid out like name: getter slot, then
        /// setter slot.
        /// </summary>
        [DispId(1611137037)]
        string toolTipText {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(1611137037)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(1611137037)]
            set;
        }
        
        [DispId(1611137039)]
        string url {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.BStr)]
            [DispId(1611137039)]
            get;
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: In()]
            [param: MarshalAs(UnmanagedType.BStr)]
            [DispId(1611137039)]
            set;
        }
        
        /// <summary>
        /// The setupFromView parameter defaults to true, so a caller that omits it passes true;
        /// pass false explicitly to attach without that setting.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [DispId(1611137041)]
        void attachView([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEEdgeView edgeView, [In()] [Optional()] [DefaultParameterValue(true)] bool setupFromView);
        
        /// <summary>
        /// Get-only, and the last slot in the interface: new members must go after it so that no
        /// earlier slot moves.
        /// </summary>
        [DispId(1611137042)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEEdgeView view {
            [MethodImpl(MethodImplOptions.InternalCall)]
            [return: MarshalAs(UnmanagedType.Interface)]
            [DispId(1611137042)]
            get;
        }
    }
}
