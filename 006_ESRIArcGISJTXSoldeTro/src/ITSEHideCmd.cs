/*
 * Declares a COM dual interface that adds two initialization methods and a bool property to
 * ITSECommand, with every call forwarded by the runtime to the COM object. initHideSelected takes
 * a graph, while init takes node and edge lists directly. Both end with updateMetaEdges defaulting
 * to true.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
  using System;
  using System.Runtime.CompilerServices;
  using System.Runtime.InteropServices;
  
  
  [ComImport()]
  [Guid("C17BA117-08E1-4618-B18A-3913A4B7FB7C")]
  [TypeLibType(((short)(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)))]
  public interface ITSEHideCmd : ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
  {
    
    [DispId(1610809344)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void initHideSelected([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph graph, [In()] bool deep = true, [In()] bool updateMetaEdges = true);

    /// <summary>
    /// nodeList is required but edgeList carries [Optional] and may be omitted. As in
    /// initHideSelected, updateMetaEdges defaults to true for managed callers.
    /// </summary>
    [DispId(1610809345)]
    [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
    void init([In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList nodeList, [Optional()] [In()] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDList edgeList, [In()] bool updateMetaEdges = true);

    [DispId(1610809346)]
    bool fitInWindowAfterLayout { [DispId(1610809346)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; [DispId(1610809346)] [param: In()] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] set; }
  }
}
