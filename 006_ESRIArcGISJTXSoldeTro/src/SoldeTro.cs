namespace ESRI.ArcGIS.JTX.SoldeTro {
    using System;
    using System.Runtime.InteropServices;
    using System.Runtime.CompilerServices;
    using System.Reflection;
    using System.Collections;

    #region ClassITSDGraphManager
    /// <summary>
    /// Static representation of the ITSDGraphManager interface.
    ///
    ///&lt;P&gt;Graph and edge label collections, hierarchical graph management, nested and
    ///meta topology operations */ An instance of this interface manages the topological
    ///structure and graphical layout of hierarchically structured node and edge collections.</summary>
    [Guid("9B31C0F4-B626-439A-A7AA-0D2C0C5C2726")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ITSDGraphManager : ITSGraphManager
    {
        #region ITSGraphManager
        // int __stdcall ID();
        [DispId(1610743808)]
        int ID { get; }

        // VARIANT_BOOL __stdcall IsConnector();
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isConnector();

        // VARIANT_BOOL __stdcall IsConnectorLabel();
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isConnectorLabel();

        // VARIANT_BOOL __stdcall IsEdge();
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isEdge();

        // VARIANT_BOOL __stdcall IsEdgeLabel();
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isEdgeLabel();

        // VARIANT_BOOL __stdcall IsGraph();
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isGraph();

        // VARIANT_BOOL __stdcall IsGraphLabel();
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isGraphLabel();

        // VARIANT_BOOL __stdcall IsGraphManager();
        [DispId(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isGraphManager();

        // VARIANT_BOOL __stdcall IsLabel();
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isLabel();

        // VARIANT_BOOL __stdcall IsNode();
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isNode();

        // VARIANT_BOOL __stdcall IsNodeLabel();
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isNodeLabel();

        // VARIANT_BOOL __stdcall IsPathEdge();
        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isPathEdge();

        // VARIANT_BOOL __stdcall IsPathNode();
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isPathNode();

        // int __stdcall UserField();
        [DispId(1610809356)]
        int userField {
            // Get and set share one DispId because COM tells the property get from the put by
            // invoke kind, not by number. Giving either accessor its own id would route late-bound
            // calls to the wrong member.
            [DispId(1610809356)]
            get;
            // This setter stays paired with the getter's DispId so the property is exposed as a
            // single read/write member to IDispatch clients.
            [DispId(1610809356)]
            [param: In]
            set;
        }

        // VARIANT __stdcall UserObject();
        [DispId(1610809358)]
        object userObject {
            // The value crosses as a VARIANT, so value types, strings and COM-visible objects
            // can all be stored.
            [DispId(1610809358)]
            [return: MarshalAs(UnmanagedType.Struct)]
            get;
            // This must marshal as a VARIANT, the same as the getter, so that an object set here
            // comes back out under the same identity.
            [DispId(1610809358)]
            [param: In, MarshalAs(UnmanagedType.Struct)]
            set;
        }


        // ITSEdge __stdcall AddEdge([in] ITSNode* SourceNode,[in] ITSNode* TargetNode);
        [DispId(1610874880)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge addEdge([In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In, MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);

        // ITSGraph __stdcall AddGraph();
        [DispId(1610874881)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph addGraph();

        // VARIANT_BOOL __stdcall ContainsChildGraphs();
        [DispId(1610874882)]
        bool containsChildGraphs { [DispId(1610874882)] get; }

        // void __stdcall DiscardEdge([in] ITSEdge* Edge);
        [DispId(1610874883)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void discardEdge([In, MarshalAs(UnmanagedType.Interface)] ITSEdge edge);

        // void __stdcall DiscardGraph([in] ITSGraph* Graph);
        [DispId(1610874884)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void discardGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph graph);

        // void __stdcall EmptyTopology();
        [DispId(1610874885)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void emptyTopology();

        // VARIANT_BOOL __stdcall FileReadRunning();
        [DispId(1610874886)]
        bool fileReadRunning { [DispId(1610874886)] get; }

        // ITSEdge __stdcall InsertEdge([in] ITSEdge* Edge,[in] ITSNode* SourceNode,[in] ITSNode* TargetNode);
        [DispId(1610874887)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge insertEdge([In, MarshalAs(UnmanagedType.Interface)] ITSEdge edge, [In, MarshalAs(UnmanagedType.Interface)] ITSNode sourceNode, [In, MarshalAs(UnmanagedType.Interface)] ITSNode targetNode);

        // ITSGraph __stdcall InsertGraph([in] ITSGraph* Graph);
        [DispId(1610874888)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph insertGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph graph);

        // int __stdcall NumberOfGraphs();
        [DispId(1610874889)]
        int numberOfGraphs { [DispId(1610874889)] get; }

        // ITSDList* __stdcall GraphList();
        [DispId(1610874890)]
        ITSDList graphList { [DispId(1610874890)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        // ITSEdge __stdcall IncidentEdge([in] ITSGraph* SourceGraph,[in] ITSGraph* TargetGraph,[in,optional] VARIANT_BOOL Undirected);
        [DispId(1610874891)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge incidentEdge([In, MarshalAs(UnmanagedType.Interface)] ITSGraph sourceGraph, [In, MarshalAs(UnmanagedType.Interface)] ITSGraph targetGraph, [In] [Optional] [DefaultParameterValue(false)] bool undirected);

        // ITSGraph __stdcall Intergraph();
        [DispId(1610874892)]
        ITSGraph intergraph { [DispId(1610874892)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        // ITSGraph __stdcall NearestCommonGraph([in] ITSGraph* FirstGraph,[in] ITSGraph* SecondGraph);
        [DispId(1610874893)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph nearestCommonGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph firstGraph, [In, MarshalAs(UnmanagedType.Interface)] ITSGraph secondGraph);

        // ITSGraph __stdcall QueryIntergraph();
        [DispId(1610874894)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph queryIntergraph();

        // ITSEdge __stdcall RemoveEdge([in] ITSEdge* Edge);
        [DispId(1610874895)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSEdge removeEdge([In, MarshalAs(UnmanagedType.Interface)] ITSEdge edge);

        // ITSGraph __stdcall RemoveGraph([in] ITSGraph* Graph);
        [DispId(1610874896)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSGraph removeGraph([In, MarshalAs(UnmanagedType.Interface)] ITSGraph graph);

        // VARIANT_BOOL __stdcall TransferTopology([in] ITSGraphManager* FromTransferGraphManager);
        [DispId(1610874897)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool transferTopology([In, MarshalAs(UnmanagedType.Interface)] ITSGraphManager fromTransferGraphManager);
        #endregion ITSGraphManager

        // ITSDList* __stdcall BuildAllMetaEdges([in,optional] VARIANT_BOOL includeDisconnectedMetaEdges,[in,optional] VARIANT_BOOL includeHiddenMetaEdges);
        [DispId(1610940416)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList buildAllMetaEdges([In] [Optional] [DefaultParameterValue(false)] bool includeDisconnectedMetaEdges, [In] [Optional] [DefaultParameterValue(false)] bool includeHiddenMetaEdges);

        // void __stdcall CheckMetaEdges([in] ITSDList* necessaryMetaEdgeNodePairList,[in] ITSDList* shouldBeRemovedEdges);
        [DispId(1610940417)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void checkMetaEdges([In, MarshalAs(UnmanagedType.Interface)] ITSDList necessaryMetaEdgeNodePairList, [In, MarshalAs(UnmanagedType.Interface)] ITSDList shouldBeRemovedEdges);

        // void __stdcall CollapseAll([in,optional] ITSDGraph* startGraph);
        [DispId(1610940418)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void collapseAll([In] [Optional, MarshalAs(UnmanagedType.Interface)] ITSDGraph startGraph);

        // VARIANT_BOOL __stdcall CompressMetaEdges();
        [DispId(1610940419)]
        bool compressMetaEdges {
            // The getter and setter share DispId 1610940419. The next free id is 1610940421
            // because the typelib reserves the one in between for the put accessor.
            [DispId(1610940419)]
            get;
            // The setter keeps the getter's DispId. Changing it would split the property into two
            // unrelated members for late-bound callers.
            [DispId(1610940419)]
            [param: In]
            set;
        }

        // VARIANT_BOOL __stdcall ContainsFoldGraphs();
        [DispId(1610940421)]
        bool containsFoldGraphs { [DispId(1610940421)] get; }

        // VARIANT_BOOL __stdcall HasHideGraphs();
        [DispId(1610940422)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool hasHideGraphs();

        // VARIANT_BOOL __stdcall ContainsNestedGraphs();
        [DispId(1610940423)]
        bool containsNestedGraphs { [DispId(1610940423)] get; }

        // void __stdcall DisableQuadTreeUpdates([in] VARIANT_BOOL disableQuadTree);
        [DispId(1610940424)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void disableQuadTreeUpdates([In] bool disableQuadTree);

        // void __stdcall ExpandAll([in,optional] ITSDGraph* startGraph);
        [DispId(1610940425)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void expandAll([In] [Optional, MarshalAs(UnmanagedType.Interface)] ITSDGraph startGraph);

        // VARIANT_BOOL __stdcall NestedInAnchorGraph([in] ITSDGraph* graph);
        [DispId(1610940426)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool nestedInAnchorGraph([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph graph);

        // ITSDGraph* __stdcall AnchorGraph();
        [DispId(1610940427)]
        ITSDGraph anchorGraph {
            // Getter and setter use the same DispId, and both marshal as an interface pointer, so
            // the anchor graph is passed by reference across COM and is not copied.
            [DispId(1610940427)]
            [return: MarshalAs(UnmanagedType.Interface)]
            get;
            // The setter marshals as an interface pointer to match the getter. An object that does
            // not implement ITSDGraph fails when the runtime casts it to that interface.
            [DispId(1610940427)]
            [param: In]
            [param: MarshalAs(UnmanagedType.Interface)]
            set;
        }

        // BSTR __stdcall Name();
        [DispId(1610940429)]
        string name {
            // The name travels as a BSTR in both directions, so the runtime allocates and frees
            // the unmanaged string on each call. A null string crosses as a null BSTR.
            [DispId(1610940429)]
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
            // The setter marshals as BStr to match the getter, and it keeps the same DispId so COM
            // treats the two as one read/write property.
            [DispId(1610940429)]
            [param: In]
            [param: MarshalAs(UnmanagedType.BStr)]
            set;
        }

        // ITSDGraph* __stdcall NearestCommonAncestorGraph([in] ITSDGraph* firstGraph,[in] ITSDGraph* secondGraph);
        [DispId(1610940431)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDGraph nearestCommonAncestorGraph([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph firstGraph, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph secondGraph);

        // ITSDGraph* __stdcall NearestCommonNestedGraph([in] ITSDGraph* firstGraph,[in] ITSDGraph* secondGraph);
        [DispId(1610940432)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDGraph nearestCommonNestedGraph([In, MarshalAs(UnmanagedType.Interface)] ITSDGraph firstGraph, [In, MarshalAs(UnmanagedType.Interface)] ITSDGraph secondGraph);

        // VARIANT_BOOL __stdcall ReflexiveMetaEdgeReplacement();
        [DispId(1610940433)]
        bool reflexiveMetaEdgeReplacement {
            // This getter shares DispId 1610940433 with its setter. The following member skips to
            // 1610940435 because the put accessor takes up the slot in between.
            [DispId(1610940433)]
            get;
            // The setter must keep the getter's DispId so that property-put calls through
            // IDispatch reach this member.
            [DispId(1610940433)]
            [param: In]
            set;
        }

        // void __stdcall UpdateMetaEdges([in,optional] ITSDList* necessaryMetaEdgeNodePairList,[in,optional] ITSDList* shouldBeRemovedEdges,[in,optional] ITSDList* insertedMetaEdges);
        [DispId(1610940435)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void updateMetaEdges([In] [Optional, MarshalAs(UnmanagedType.Interface)] ITSDList necessaryMetaEdgeNodePairList, [In] [Optional, MarshalAs(UnmanagedType.Interface)] ITSDList shouldBeRemovedEdges, [In] [Optional, MarshalAs(UnmanagedType.Interface)] ITSDList insertedMetaEdges);

        // void __stdcall UpdateQuadTrees();
        [DispId(1610940436)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void updateQuadTrees();
    }
    #endregion

    #region ClassITSDList
    /// <summary>
    /// Static representation of the ITSDList interface.
    ///
    ///&lt;P&gt;An ITSDList instance represents a list for dynamic collections of items and provides the
    ///basic functions for inserting and deleting items. In order to examine items in an ITSDList
    ///instance, you can iteratively apply the functions of the needed ITSDListIter expert
    ///instance. &lt;/P&gt; */</summary>
    [Guid("8A8368F1-C901-40DF-89A9-963F2A0FA280")]
    [DefaultMember("length")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ITSDList : ITSObject, IEnumerable
    {
        #region ITSObject
        // int __stdcall ID();
        [DispId(1610743808)]
        int ID { get; }
        #endregion ITSObject

        #region IEnumerable
        /// <summary>
        /// DispId -4 is the standard DISPID_NEWENUM. The custom marshaler turns the COM
        /// IEnumVARIANT into a .NET IEnumerator, which is what lets foreach work over a list.
        /// Changing the id or the marshaler type string breaks enumeration at run time, and the
        /// assembly reference in that string has to resolve exactly as written.
        /// </summary>
        [DispId(-4)]
        [TypeLibFunc(TypeLibFuncFlags.FRestricted)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.CustomMarshaler, MarshalType="System.Runtime.InteropServices.CustomMarshalers.EnumeratorToEnumVariantMarshaler, CustomMarshalers, Version=4.0.0.0, Culture=neutral, PublicKeyToken=b03f5f7f11d50a3a")]
        new IEnumerator GetEnumerator();
        #endregion IEnumerable

        // ITSDListIter* __stdcall newIterator();
        [DispId(1610809345)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ITSDListIter newIterator();

        // void __stdcall Prepend([in] IUnknown* object,[in,optional] VARIANT_BOOL ifNotInList);
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void prepend([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object, [In] [Optional] [DefaultParameterValue(true)] bool ifNotInList);

        // void __stdcall Append([in] IUnknown* object,[in,optional] VARIANT_BOOL ifNotInList);
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void append([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object, [In] [Optional] [DefaultParameterValue(true)] bool ifNotInList);

        // void __stdcall Clear();
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void clear();

        // ITSDList* __stdcall Clone();
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDList clone();

        // int __stdcall Length();
        [DispId(0)]
        int length { [DispId(0)] get; }

        // void __stdcall MoveList([in] ITSDList* moveList,[in,optional] VARIANT_BOOL ifNotInList);
        [DispId(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void moveList([In, MarshalAs(UnmanagedType.Interface)] ITSDList moveList, [In] [Optional] [DefaultParameterValue(true)] bool ifNotInList);

        // VARIANT_BOOL __stdcall Remove([in] IUnknown* object);
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool remove([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object);

        // VARIANT_BOOL __stdcall Search([in] IUnknown* object);
        [DispId(1610809353)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool search([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object);
    }
    #endregion

    #region ClassITSDListIter
    /// <summary>
    /// Static representation of the ITSDListIter interface.
    ///
    ///&lt;P&gt;An ITSDListIter instance represents an iterator (also called: expert) for an ITSDList
    ///instance, which provides additional functionality for examining, modifying, and deleting
    ///items in the ITSDList instance to which the iterator refers. */</summary>
    [Guid("B9D0AFB9-92EC-4991-B835-51D53F760FC2")]
    [DefaultMember("isWithinList")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    [ComImport]
    public interface ITSDListIter : ITSObject
    {
        // int __stdcall ID();
        [DispId(1610743808)]
        int ID { get; }

        // void __stdcall MoveToStart();
        [DispId(1610809344)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void moveToStart();

        // void __stdcall MoveToEnd();
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void moveToEnd();

        // void __stdcall Next();
        [DispId(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void next();

        // void __stdcall Previous();
        [DispId(1610809347)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void previous();

        // void __stdcall InsertBefore([in] IUnknown* object,[in,optional] VARIANT_BOOL ifNotInList);
        [DispId(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void insertBefore([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object, [In] [Optional] [DefaultParameterValue(true)] bool ifNotInList);

        // void __stdcall InsertAfter([in] IUnknown* object,[in,optional] VARIANT_BOOL ifNotInList);
        [DispId(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void insertAfter([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object, [In] [Optional] [DefaultParameterValue(true)] bool ifNotInList);

        // VARIANT_BOOL __stdcall IsWithinList();
        [DispId(0)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool isWithinList();

        // IUnknown* __stdcall GetObject();
        [DispId(1610809351)]
        [return: MarshalAs(UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        ITSObject getObject();

        // ITSDListIter* __stdcall Clone();
        [DispId(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ITSDListIter clone();

        // int __stdcall LocationInList();
        [DispId(1610809353)]
        int locationInList { [DispId(1610809353)] get; }

        // void __stdcall MoveListAfter([in] ITSDList* moveList,[in,optional] VARIANT_BOOL ifNotInList);
        [DispId(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void moveListAfter([In, MarshalAs(UnmanagedType.Interface)] ITSDList moveList, [In] [Optional] [DefaultParameterValue(true)] bool ifNotInList);

        // VARIANT_BOOL __stdcall MoveToObject([in] IUnknown* object);
        [DispId(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        bool moveToObject([In, MarshalAs(UnmanagedType.Interface)] ITSObject @object);

        // void __stdcall RemoveCurrentObject();
        [DispId(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        void removeCurrentObject();
    }
    #endregion
}
