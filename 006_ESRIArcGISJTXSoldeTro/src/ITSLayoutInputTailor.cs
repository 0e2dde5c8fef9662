/*
 * Declares a dual COM interface through which managed code drives a COM object that takes layout
 * settings and constraints. Most members take one or two ITSDList collections, or an
 * ITSLayoutConstraint, together with an int priority and an optional BSTR name, and return a
 * specific constraint interface pointer. The rest read and set scalar settings and report a style
 * for an ITSDGraph. Every member is implemented by the runtime as a COM call, so the work happens
 * in the COM object and a failing HRESULT reaches the caller as a managed exception rather than a
 * return value. Members are declared in a fixed order that sets their vtable slots, and the
 * interface inherits ITSGeneralOperationInputTailor.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {

    /// <summary>
    /// The GUID is the interface identifier used when a COM object is cast to this type, so it has
    /// to match the one the COM side registers. FDual together with FDispatchable lets the same
    /// members be reached either through the vtable, in declaration order, or late-bound through
    /// IDispatch by the DispIds given on each member.
    /// </summary>
    [System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("3BC87BBE-C6D5-4FE9-A15C-CD5165A39C1A"), System.Runtime.InteropServices.TypeLibType((System.Int16) (System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface ITSLayoutInputTailor : ITSGeneralOperationInputTailor
    {
        /// <summary>
        /// Read-only. It carries DispId 1610743808, the same DispId that ID has in
        /// ITSLayoutOutputTailor and ITSLayoutProxy, so a late-bound caller reaches ID by one
        /// number on all three interfaces.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743808)]
        int ID { get; }
        /// <summary>
        /// Each add method follows one pattern. The list crosses as a COM interface pointer,
        /// priority crosses as a plain int and nameString crosses as a BSTR. The result comes back
        /// as an interface pointer that the runtime wraps for managed use. Because nameString has a
        /// default value, the C# compiler writes that constant into each calling assembly. Changing
        /// the default here therefore has no effect on callers until they are recompiled.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874880)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSBottomToTopOrderConstraint addBottomToTopOrderConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Same shape as the method above. Apart from the list, priority and nameString are the
        /// only inputs, so the kind of constraint requested is chosen by which method is called,
        /// not by any argument.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874881)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSBottommostConstraint addBottommostConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// levelNumber comes after priority, and both are int. A positional call with the two
        /// swapped still compiles but sends each value to the wrong parameter. Naming them, as in
        /// (nodes, priority: 2, levelNumber: 5), keeps 2 as the priority and 5 as the level number
        /// whatever order they are written in.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874882)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSExactLevelConstraint addExactLevelConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In] int levelNumber, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Takes two distinct node lists, firstNodeList then secondNodeList. Their order reaches
        /// the COM object unchanged, so passing the lists the other way round is a different
        /// request, not an equivalent one.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874883)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSGroupsBottomToTopOrderConstraint addGroupsBottomToTopOrderConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList firstNodeList, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList secondNodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Has exactly the same parameter list as addGroupsBottomToTopOrderConstraint. A late-bound
        /// caller tells the two apart only by DispId, 1610874884 here against 1610874883, and an
        /// early-bound caller only by vtable slot.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874884)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSGroupsLeftToRightOrderConstraint addGroupsLeftToRightOrderConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList firstNodeList, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList secondNodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Takes two lists and then two ints, priority before distance. For example, a positional
        /// call (first, second, 1, 3) gives priority 1 and distance 3. Writing (first, second, 3,
        /// 1) compiles just as well and silently reverses them.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874885)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSHigherNumberLevelConstraint addHigherNumberLevelConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList firstNodeList, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList secondNodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In] int distance, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Like every add method, it declares a specific interface type as its return rather than a
        /// general constraint type. The marshaler therefore gives the caller a pointer typed as
        /// ITSHighestLevelConstraint, with no cast needed.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874886)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSHighestLevelConstraint addHighestLevelConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// The [In] attributes mark all three arguments as passed from caller to callee only. The
        /// interface pointer is not copied back, but the list object it refers to is the same
        /// object the COM side receives, not a separate copy.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874887)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSLeftToRightOrderConstraint addLeftToRightOrderConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// addLeftmostConstraint, addRightmostConstraint, addTopmostConstraint and
        /// addBottommostConstraint share one signature. Replacing one call with another compiles
        /// without complaint; only the COM entry called and the interface type returned change.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874888)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSLeftmostConstraint addLeftmostConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Its third int is named range, not levelNumber. A named argument copied from
        /// addExactLevelConstraint, such as levelNumber: 4, does not compile here.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874889)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSLevelRangeConstraint addLevelRangeConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In] int range, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Has the same shape as addHighestLevelConstraint at DispId 1610874886. The two occupy
        /// separate vtable slots, so neither may be moved or removed without shifting every member
        /// declared after it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874890)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSLowestLevelConstraint addLowestLevelConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Has the same signature as addExactLevelConstraint and addMinLevelConstraint: nodeList,
        /// priority, levelNumber and then the optional name. Because all three match exactly, the
        /// compiler cannot catch a call to the wrong one.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874891)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSMaxLevelConstraint addMaxLevelConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In] int levelNumber, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// For example, addMinLevelConstraint(nodes, 1, 2) and addMaxLevelConstraint(nodes, 1, 2)
        /// send identical arguments, priority 1 and levelNumber 2, to two different COM methods.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874892)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSMinLevelConstraint addMinLevelConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In] int levelNumber, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// One list, a priority and an optional name. It returns ITSRightmostConstraint through its
        /// own DispId, 1610874893.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874893)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSRightmostConstraint addRightmostConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// The list is passed as a single ITSDList. The COM object receives the list itself rather
        /// than separate node arguments, so how many nodes are passed depends only on what the
        /// caller put in the list.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874894)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSSameColumnOrderConstraint addSameColumnOrderConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Same single-list shape as addSameColumnOrderConstraint. It has its own DispId and
        /// returns its own interface type, ITSSameLevelConstraint.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874895)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSSameLevelConstraint addSameLevelConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// This is the only add method whose list is named edgeList. Its type is still ITSDList, so
        /// the compiler cannot tell a list of edges from a list of nodes, and the contents rest
        /// entirely with the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874896)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSStraightEdgesConstraint addStraightEdgesConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList edgeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// The last add method. Its DispId, 1610874897, continues the unbroken run that starts at
        /// 1610874880 with addBottomToTopOrderConstraint.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874897)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSTopmostConstraint addTopmostConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList nodeList, [System.Runtime.InteropServices.In] int priority, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string nameString = "");
        /// <summary>
        /// Returns nothing itself. Because constraintList is an interface pointer, anything the COM
        /// object writes into that list can be seen by the caller afterwards, even though the
        /// parameter is marked [In]. Leaving out type passes ITS_CONSTRAINT_UNDEFINED, a default
        /// that the compiler writes into the caller.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874898)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void buildConstraintListForType([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDList constraintList, [System.Runtime.InteropServices.In] ESRI.ArcGIS.JTX.SoldeTro.ITSConstraintType type = ESRI.ArcGIS.JTX.SoldeTro.ITSConstraintType.ITS_CONSTRAINT_UNDEFINED);
        /// <summary>
        /// Takes no arguments and returns void. Any effect it has is on state inside the COM
        /// object, and a failure reaches the caller only as an exception.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874899)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void discardAllConstraints();
        /// <summary>
        /// Takes the same argument as removeConstraint but returns void, whereas removeConstraint
        /// hands back an ITSLayoutConstraint. They are separate COM methods with DispIds 1610874900
        /// and 1610874912.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874900)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void discardConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSLayoutConstraint constraint);
        /// <summary>
        /// A read-write double whose get and set share DispId 1610874901, as a COM property pair
        /// does. After each read-write property in this interface one DispId value goes unused (901
        /// to 903, 903 to 905, 905 to 907 and 910 to 912). A new member therefore needs a number
        /// that appears nowhere in this interface or its base, not merely the next free-looking
        /// one.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874901)]
        double drawingFitting { [System.Runtime.InteropServices.DispId(1610874901)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        get; [System.Runtime.InteropServices.DispId(1610874901)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        set; }
        /// <summary>
        /// Unlike drawingFitting, this is an int. Assigning a fractional spacing needs an explicit
        /// conversion; for example, (int)2.7 truncates to 2 before the value is sent.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874903)]
        int horizontalSpacingBetweenIntergraphEdges { [System.Runtime.InteropServices.DispId(1610874903)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        get; [System.Runtime.InteropServices.DispId(1610874903)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        set; }
        /// <summary>
        /// A bool property. In COM interop a managed bool is marshaled as VARIANT_BOOL by default,
        /// so no MarshalAs attribute is needed on it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874905)]
        bool incrementalLayout { [System.Runtime.InteropServices.DispId(1610874905)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        get; [System.Runtime.InteropServices.DispId(1610874905)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        set; }
        /// <summary>
        /// Takes an ITSLayoutConstraint and returns one. The code here does not say whether the
        /// result is the same object as the argument, so callers should not rely on reference
        /// equality between the two.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874907)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSLayoutConstraint insertConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSLayoutConstraint constraint);
        /// <summary>
        /// Returns the ITSLayoutStyle enum, which crosses as a plain int and so needs no MarshalAs
        /// on the return. Any integer the COM object sends becomes an enum value, including one not
        /// listed in ITSLayoutStyle. A switch on the result therefore needs a default branch.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874908)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSLayoutStyle layoutStyle([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSDGraph graph);
        /// <summary>
        /// Read-only: only a get accessor is declared, so assigning to it does not compile.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874909)]
        ITSOperationType operationType { [System.Runtime.InteropServices.DispId(1610874909)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        get; }
        /// <summary>
        /// A read-write bool whose get and set share DispId 1610874910. The next member,
        /// removeConstraint, uses 1610874912.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874910)]
        bool performLabeling { [System.Runtime.InteropServices.DispId(1610874910)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        get; [System.Runtime.InteropServices.DispId(1610874910)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        set; }
        /// <summary>
        /// A null interface pointer returned by the COM object arrives as null in managed code.
        /// Code that uses a member of the result should test it for null first.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874912)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        ITSLayoutConstraint removeConstraint([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSLayoutConstraint constraint);
        /// <summary>
        /// Has no parameters and no return value. It is dispatched either through its vtable slot
        /// or, late-bound, through DispId 1610874913.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874913)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        void setAsCurrentOperation();
        /// <summary>
        /// The int counterpart of horizontalSpacingBetweenIntergraphEdges, with its own DispId
        /// 1610874914. As the last member it holds the highest vtable slot declared here. New
        /// members added after it leave every earlier slot unchanged; inserting them anywhere above
        /// would shift the slots that follow.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874914)]
        int verticalSpacingBetweenIntergraphEdges { [System.Runtime.InteropServices.DispId(1610874914)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        get; [System.Runtime.InteropServices.DispId(1610874914)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall, MethodCodeType=System.Runtime.CompilerServices.MethodCodeType.Runtime)]
        set; }
    }

}
