/*
 * Declares, for managed callers, a COM dual interface for a graph view, plus the enumeration its
 * gridType property uses. No managed code implements any member; the runtime forwards every call
 * to the COM object behind the interface. The view offers picture loading and querying, grid
 * appearance settings, positioning through anchorPoint and offset, and cloning through a factory.
 * Values cross the boundary as COM types: strings as BSTR, objects as interface or IDispatch
 * pointers, and colors and counts as plain ints.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  
  
  /// <summary>
  /// ComImport with this Guid binds the interface to the existing COM interface of the same IID, so
  /// the Guid must not change. FDual with FDispatchable lets callers use either the vtable or
  /// IDispatch. Members of a ComImport interface map to vtable slots in declaration order, so
  /// adding, removing or reordering members shifts every later slot.
  /// </summary>
  [ComImport()]
  [Guid("192200F7-0301-405C-B5FB-7353915D3457")]
  [TypeLibType(((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)))]
  public interface ITSEGraphView : ESRI.ArcGIS.JTX.SoldeTro.ITSEObjectView
  {
    
    /// <summary>
    /// Each DispId is the number IDispatch callers use to reach a member, and a property's getter
    /// and setter share one DispId. Changing any DispId breaks late-bound calls.
    /// </summary>
    [DispId(1610743808)]
    string className { [DispId(1610743808)] [return: MarshalAs(UnmanagedType.BStr)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
    
    [DispId(1610743809)]
    bool showDefaultProperties { [DispId(1610743809)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610743809)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    /// <summary>
    /// From here the DispIds start a new range. Each read-write property advances the number by
    /// two, while methods and read-only properties advance it by one. For example, anchorPoint
    /// takes 1610809344 and backgroundColor takes 1610809346.
    /// </summary>
    [DispId(1610809344)]
    ESRI.ArcGIS.JTX.SoldeTro.ITSPoint anchorPoint { [DispId(1610809344)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809344)] [param: In()] [param: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    /// <summary>
    /// backgroundColor and the six grid colors are plain ints with no marshaling attribute, passed
    /// unchanged across the COM boundary.
    /// </summary>
    [DispId(1610809346)]
    int backgroundColor { [DispId(1610809346)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809346)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809348)]
    int cellsPerSubGrid { [DispId(1610809348)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809348)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    /// <summary>
    /// centerPicture and clearPicture take no arguments and return nothing. The centered property
    /// is a separate member with its own getter and setter.
    /// </summary>
    [DispId(1610809350)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void centerPicture();

    [DispId(1610809351)]
    bool centered { [DispId(1610809351)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809351)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809353)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void clearPicture();

    /// <summary>
    /// factory is required while ownerGraph carries [Optional], so callers may omit it. The new
    /// view comes back as a COM interface pointer typed as ITSEGraphView.
    /// </summary>
    [DispId(1610809354)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.Interface)]
    ESRI.ArcGIS.JTX.SoldeTro.ITSEGraphView clone([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEFactory factory, [Optional()] [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph ownerGraph);

    [DispId(1610809355)]
    int gridMinCellPixels { [DispId(1610809355)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809355)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809357)]
    int gridSize { [DispId(1610809357)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809357)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    /// <summary>
    /// The enum needs no MarshalAs because it crosses COM as its underlying int, so only the values
    /// 1 and 2 name members.
    /// </summary>
    [DispId(1610809359)]
    ESRI.ArcGIS.JTX.SoldeTro.ITSEGridType gridType { [DispId(1610809359)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809359)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    /// <summary>
    /// hasPicture is a method rather than a read-only property, so it occupies a single DispId and
    /// cannot be assigned.
    /// </summary>
    [DispId(1610809361)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool hasPicture();

    [DispId(1610809362)]
    int lineGridColorA { [DispId(1610809362)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809362)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809364)]
    int lineGridColorB { [DispId(1610809364)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809364)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809366)]
    int lineGridColorC { [DispId(1610809366)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809366)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    /// <summary>
    /// All three loadPicture methods end with the same transparentColor and factory parameters. A
    /// COM caller that omits transparentColor passes -1, and each method reports its result as a
    /// bool.
    /// </summary>
    [DispId(1610809368)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool loadPictureFromDispatch([In()] [MarshalAs(UnmanagedType.IDispatch)] object pictureDisp, [Optional()] [In()] [DefaultParameterValue(-1)] int transparentColor, [Optional()] [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEFactory factory);

    /// <summary>
    /// showErrorDialog has a C# default of true, so a managed caller that leaves it out gets true.
    /// Because it follows the [Optional] parameters, setting it without the earlier ones needs a
    /// named argument.
    /// </summary>
    [DispId(1610809369)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool loadPictureFromFile([In()] [MarshalAs(UnmanagedType.BStr)] string fileName, [Optional()] [In()] [DefaultParameterValue(-1)] int transparentColor, [Optional()] [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEFactory factory, [In()] bool showErrorDialog = true);

    [DispId(1610809370)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    bool loadPictureFromResource([In()] int resourceID, [Optional()] [In()] [DefaultParameterValue(-1)] int transparentColor, [Optional()] [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEFactory factory);

    [DispId(1610809371)]
    int numSubGrids { [DispId(1610809371)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809371)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809373)]
    ESRI.ArcGIS.JTX.SoldeTro.ITSSize offset { [DispId(1610809373)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809373)] [param: In()] [param: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    /// <summary>
    /// ownerGraph has only a getter. The same ITSEGraph type appears as clone's optional ownerGraph
    /// argument.
    /// </summary>
    [DispId(1610809375)]
    ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph ownerGraph { [DispId(1610809375)] [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }

    /// <summary>
    /// pictureID, picture and pictureFileName are methods, not properties, so each takes a single
    /// DispId and none can be assigned.
    /// </summary>
    [DispId(1610809376)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    int pictureID();

    /// <summary>
    /// The picture comes back as an object marshaled from IDispatch, the same kind of value
    /// loadPictureFromDispatch accepts. Callers reach it through late binding or a cast to a COM
    /// interface.
    /// </summary>
    [DispId(1610809377)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.IDispatch)]
    object picture();

    [DispId(1610809378)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    [return: MarshalAs(UnmanagedType.BStr)]
    string pictureFileName();

    [DispId(1610809379)]
    int pointGridColorA { [DispId(1610809379)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809379)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809381)]
    int pointGridColorB { [DispId(1610809381)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809381)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809383)]
    int pointGridColorC { [DispId(1610809383)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809383)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809385)]
    bool showGrid { [DispId(1610809385)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809385)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809387)]
    bool showPicture { [DispId(1610809387)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809387)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }

    [DispId(1610809389)]
    bool tile { [DispId(1610809389)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809389)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
  }
  
  
  /// <summary>
  /// The values start at 1, so a zero-initialized ITSEGridType field holds a value that matches
  /// neither member.
  /// </summary>
  [Guid("335FECE4-0204-417F-896E-F1978729CA51")]
  public enum ITSEGridType
  {
    
    ITSE_GRID_TYPE_LINES = 1,
    
    ITSE_GRID_TYPE_POINTS = 2,
  }
}
