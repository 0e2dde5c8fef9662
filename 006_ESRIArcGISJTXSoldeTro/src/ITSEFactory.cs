/*
 * Gives managed code a single COM object for making the drawing objects used across this
 * namespace: points, sizes and rectangles from integers, typed lists, shapes, transforms and
 * object tables, views, tools and commands requested by a description string, XML visualization
 * readers and writers, and interactive input helpers. It also holds one default view per kind of
 * object through get and set pairs. ITSEEdgeView.clone takes such a factory back as its argument.
 * Every member is carried out by the native object behind the interface; the declarations fix only
 * call slots, dispatch IDs, marshaling and caller-side default arguments.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Dual and dispatchable with ComImport means vtable calls follow the declaration order below,
    /// while late-bound calls use the DispIds. Members must keep this order and these IDs, or calls
    /// will reach the wrong native entries.
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.GuidAttribute("44A96C91-1AF6-4712-A895-E3A1073D88F7")]
    [ComImport()]
    public interface ITSEFactory : ITSDrawingFactory
    {
        /// <summary>
        /// This is a read-only integer; no setter is declared, so assigning ID does not compile.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
        int ID
        {
            [System.Runtime.InteropServices.DispIdAttribute(1610743808)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
        }
        /// <summary>
        /// Omitted coordinates become 0 at the call site, so newPoint() equals newPoint(0, 0), and
        /// newPoint(5) passes x 5 and y 0.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809344)]
        ITSPoint newPoint([System.Runtime.InteropServices.In()] int x = 0, [System.Runtime.InteropServices.In()] int y = 0);
        /// <summary>
        /// Defaults work the same way as in newPoint: newSize(8) sends width 8 and height 0.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSSize newSize([System.Runtime.InteropServices.In()] int width = 0, [System.Runtime.InteropServices.In()] int height = 0);
        /// <summary>
        /// Takes edges in left, top, right, bottom order rather than a position plus a size;
        /// newRect(10, 20) sends left 10, top 20 and zero for right and bottom.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809346)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSRect newRect([System.Runtime.InteropServices.In()] int left = 0, [System.Runtime.InteropServices.In()] int top = 0, [System.Runtime.InteropServices.In()] int right = 0, [System.Runtime.InteropServices.In()] int bottom = 0);
        /// <summary>
        /// All thirteen list creators, from newList through newPointList, return the same ITSDList
        /// interface. The static type therefore does not tell a caller which kind of list it holds,
        /// so the creating method is the only record of that.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809347)]
        ITSDList newList();
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809348)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSDList newNodeList();
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809349)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSDList newEdgeList();
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809350)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSDList newGraphList();
        [System.Runtime.InteropServices.DispIdAttribute(1610809351)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSDList newConnectorList();
        [System.Runtime.InteropServices.DispIdAttribute(1610809352)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSDList newNodeLabelList();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809353)]
        ITSDList newEdgeLabelList();
        [System.Runtime.InteropServices.DispIdAttribute(1610809354)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSDList newGraphLabelList();
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809355)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSDList newConnectorLabelList();
        [System.Runtime.InteropServices.DispIdAttribute(1610809356)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSDList newNodePairList();
        [System.Runtime.InteropServices.DispIdAttribute(1610809357)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSDList newPEdgeList();
        [System.Runtime.InteropServices.DispIdAttribute(1610809358)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSDList newPNodeList();
        /// <summary>
        /// Returns an ITSDList, the type newCustomShape takes as its pointList argument.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809359)]
        ITSDList newPointList();
        /// <summary>
        /// Takes no arguments; as with every member here, a failing HRESULT from the native call
        /// surfaces as an exception in the caller.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809360)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSTransform newTransform();
        /// <summary>
        /// Omitting shapeType sends ITS_SHAPE_RECTANGLE, and the enum value is passed as an
        /// input-only argument.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809361)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ITSShape newShape([System.Runtime.InteropServices.In()] ITSShapeType shapeType = ITSShapeType.ITS_SHAPE_RECTANGLE);
        /// <summary>
        /// pointList crosses as an interface pointer of type ITSDList, the type newPointList
        /// returns; it has no default, so callers must supply it.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610809362)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSShape newCustomShape([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList pointList);
        /// <summary>
        /// Takes no arguments and returns an ITSObjectTable; no other member of this factory takes
        /// that type as input.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610809363)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSObjectTable newObjectTable();
        /// <summary>
        /// All three strings go across as input-only BSTRs, and addBackwardsMapping is true when
        /// omitted. The method returns nothing, so a caller learns of a failure only through the
        /// exception the interop layer raises from a failing HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874880)]
        void addViewAlias([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string viewAlias, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string factoryName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string viewClassName, [System.Runtime.InteropServices.In()] bool addBackwardsMapping = true);
        /// <summary>
        /// The result is marshaled as IDispatch into a plain object, so callers must cast it to a
        /// known interface or call it late bound.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874881)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.IDispatch)]
        object loadExtensionFactory([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string description);
        /// <summary>
        /// fileName gets its default when the caller is compiled, so changing the default here
        /// affects only callers that are rebuilt.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874882)]
        ITSEVisualizationXMLReader newVisualizationXMLReader([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName = "");
        /// <summary>
        /// Omitting both flags sends isUnicode false and isCompressed false, so
        /// newVisualizationXMLWriter(name, true) turns on only isUnicode.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874883)]
        ITSEVisualizationXMLWriter newVisualizationXMLWriter([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName = "", [System.Runtime.InteropServices.In()] bool isUnicode = false, [System.Runtime.InteropServices.In()] bool isCompressed = false);
        /// <summary>
        /// Neither argument has a default, unlike most creators here; the ITSServiceInputData it
        /// takes is the type newAdditionalServiceInputData returns.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874884)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSEInteractiveInputTailor newInteractiveInputTailor([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSServiceInputData serviceInputData, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphManager graphManager);
        /// <summary>
        /// Takes only an ITSEGraphManager and returns an ITSServiceInputData, the type
        /// newInteractiveInputTailor takes as its first argument.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874885)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSServiceInputData newAdditionalServiceInputData([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEGraphManager graphManager);
        /// <summary>
        /// The seven creators from here through newCommand each take a single required string and
        /// return a typed interface. Nothing on the managed side reads that string; it is passed to
        /// the native object as a BSTR.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874886)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSEGraphView newGraphView([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string viewDescription);
        /// <summary>
        /// Returns ITSENodeView, the type held by the three node view default properties below.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874887)]
        ITSENodeView newNodeView([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string viewDescription);
        /// <summary>
        /// Returns the ITSEEdgeView interface declared in this namespace, whose clone method takes
        /// a factory of this type as an argument.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874888)]
        ITSEEdgeView newEdgeView([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string viewDescription);
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874889)]
        ITSELabelView newLabelView([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string viewDescription);
        /// <summary>
        /// Returns ITSEConnectorView, the type defaultConnectorView holds.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874890)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSEConnectorView newConnectorView([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string viewDescription);
        /// <summary>
        /// Returns ITSETool; its argument is named toolDescription but marshals the same way as the
        /// view descriptions.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874891)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSETool newTool([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string toolDescription);
        /// <summary>
        /// The result is typed only as ITSECommand. Getting ITSEExpandCmd, which extends it, needs
        /// a cast that queries the native object and throws InvalidCastException if that interface
        /// is not supported.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.InteropServices.DispIdAttribute(1610874892)]
        [MethodImpl(MethodImplOptions.InternalCall)]
        ITSECommand newCommand([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string commandDescription);
        
        /// <summary>
        /// Each default view property pairs a getter and a setter that share one DispId, and the
        /// setter takes an input-only interface pointer, so assigning a view hands that object to
        /// the factory.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874893)]
        ITSEConnectorView defaultConnectorView
        {
                        [System.Runtime.InteropServices.DispIdAttribute(1610874893)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
                        [MethodImpl(MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874893)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
        /// <summary>
        /// defaultEdgeView and defaultMetaEdgeView are separate properties of the same ITSEEdgeView
        /// type, each read and written through its own DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
        ITSEEdgeView defaultEdgeView
        {
                        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
                        [MethodImpl(MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874895)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        /// <summary>
        /// defaultExpandedNodeView, defaultFolderNodeView and defaultNodeView are three separate
        /// properties that all hold ITSENodeView. Each has its own DispId, so setting one is a
        /// distinct native call from setting the others.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
        ITSENodeView defaultExpandedNodeView
        {
                        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
                        [System.Runtime.InteropServices.DispIdAttribute(1610874897)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [param: System.Runtime.InteropServices.In()]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        [System.Runtime.InteropServices.DispIdAttribute(1610874899)]
        ITSENodeView defaultFolderNodeView
        {
                        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874899)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
                        [MethodImpl(MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874899)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        /// <summary>
        /// Holds an ITSEGraphView, the same type newGraphView returns.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874901)]
        ITSEGraphView defaultGraphView
        {
                        [System.Runtime.InteropServices.DispIdAttribute(1610874901)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
                        [MethodImpl(MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874901)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        /// <summary>
        /// Holds an ITSELabelView, the type newLabelView returns; it is the only default property
        /// of that type here.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874903)]
        ITSELabelView defaultLabelView
        {
                        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874903)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
                        [MethodImpl(MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874903)]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        /// <summary>
        /// Same ITSEEdgeView type as defaultEdgeView, but reached through a different DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874905)]
        ITSEEdgeView defaultMetaEdgeView
        {
                        [System.Runtime.InteropServices.DispIdAttribute(1610874905)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874905)]
            set;
        }
        /// <summary>
        /// The setter lists its attributes in a different order from the getter; attribute order
        /// has no effect, so both still bind to the same DispId.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874907)]
        ITSENodeView defaultNodeView
        {
                        [System.Runtime.InteropServices.DispIdAttribute(1610874907)]
            [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874907)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            set;
        }
        /// <summary>
        /// A plain bool flag with get and set, marshaled as a COM VARIANT_BOOL; unlike the default
        /// view properties above it, it holds no interface pointer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610874909)]
        bool showNewObjectErrorDialog
        {
                        [MethodImpl(MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispIdAttribute(1610874909)]
            get;
                        [System.Runtime.InteropServices.DispIdAttribute(1610874909)]
            [MethodImpl(MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
    }
}
