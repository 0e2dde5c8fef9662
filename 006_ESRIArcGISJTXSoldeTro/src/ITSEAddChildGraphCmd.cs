/*
 * Declares a command that takes a graph member, optional input data and a layout style, and
 * exposes a read-only createdGraph result.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComImport]
    [Guid("8BAA8C76-CE90-495B-A311-71990493A503")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEAddChildGraphCmd : ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
    {
        /// <summary>
        /// Leaving out inputData sends null, since it is an optional interface parameter without a
        /// default. Leaving out layoutStyle sends ITS_NO_STYLE.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809344)]
        void init([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSGraphMember graphMember, [Optional, In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSServiceInputData inputData, [In] ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle layoutStyle = ESRI.ArcGIS.JTX.SoldeTro.ITSLayoutStyle.ITS_NO_STYLE);
        [DispId(1610809345)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEGraph createdGraph { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809345)] get; }
    }
}
