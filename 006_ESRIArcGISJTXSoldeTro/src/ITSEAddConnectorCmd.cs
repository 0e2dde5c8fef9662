/*
 * Declares a command for adding a connector to a node. It offers two ways to set the command up
 * and a read-only createdConnector result.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComImport]
    [Guid("0C940B6B-5045-4260-9E13-247F81F94E53")]
    [TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
    public interface ITSEAddConnectorCmd : ESRI.ArcGIS.JTX.SoldeTro.ITSECommand
    {
        /// <summary>
        /// perMilX and perMilY are shorts, limited to -32768 through 32767, while the two offsets
        /// are ints. All four default to 0 when omitted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        [DispId(1610809344)]
        void init([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSENode node, [In] short perMilX = 0, [In] short perMilY = 0, [In] int offsetX = 0, [In] int offsetY = 0);
        /// <summary>
        /// This second initializer takes only the node and no position values.
        /// </summary>
        [DispId(1610809345)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
        void initAddDefaultConnectors([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSENode node);

        [DispId(1610809346)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSEConnector createdConnector { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime), DispId(1610809346)] get; }
    }
}
