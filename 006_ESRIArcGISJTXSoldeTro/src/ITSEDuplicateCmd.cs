/*
 * Declares a COM interop command that takes a source graph and optional object lists through init.
 * It then exposes six read-only lists of new objects from the COM side.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro
{
    using System;
    using System.CodeDom.Compiler;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable), Guid("0BE29E52-8816-4222-ADF6-CF28AE28056F")]
    public interface ITSEDuplicateCmd : ITSECommand
    {
        /// <summary>
        /// Every parameter after fromGraph may be omitted, and selectNewObjects defaults to true
        /// when left out. The argument order must match the COM signature, so these parameters
        /// cannot be reordered.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030000)]
        void init([In, MarshalAs(UnmanagedType.Interface)] ITSEGraph fromGraph, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSServiceInputData serviceInputData, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList nodeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList edgeList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList edgeLabelList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList nodeLabelList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList connectorLabelList, [In, MarshalAs(UnmanagedType.Interface), Optional] ITSDList graphLabelList, [In] bool selectNewObjects = true);

        /// <summary>
        /// These lists are get-only, so callers read them but cannot replace them through this
        /// interface. Their DispIds continue in sequence after init's.
        /// </summary>
        [DispId(0x60030001)]
        ITSDList newConnectorLabelList { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030001)] get; }

        [DispId(0x60030002)]
        ITSDList newEdgeLabelList { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030002)] get; }

        [DispId(0x60030003)]
        ITSDList newEdgeList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030003)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x60030004)]
        ITSDList newGraphLabelList { [return: MarshalAs(UnmanagedType.Interface)] [DispId(0x60030004), MethodImpl(MethodImplOptions.InternalCall)] get; }

        [DispId(0x60030005)]
        ITSDList newNodeLabelList { [MethodImpl(MethodImplOptions.InternalCall), DispId(0x60030005)] [return: MarshalAs(UnmanagedType.Interface)] get; }

        [DispId(0x60030006)]
        ITSDList newNodeList { [DispId(0x60030006), MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; }
    }
}
