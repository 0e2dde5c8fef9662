/*
 * Wraps a creatable COM message object that can carry an error result and be read from or written
 * to XML through COM IStream objects. It also persists itself through the standard IPersistStream
 * contract. The runtime forwards every extern member to the same COM instance, so state set by
 * SetError or ReadXML is what WriteXML and Save later see.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("4EA46E70-6D67-43C6-8C8D-235A36DBBC0F"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class BinaryMessageClass : ESRI.ArcGIS.esriSystem.BinaryMessage, ESRI.ArcGIS.esriSystem.IMessage, ISupportErrorInfo, IPersist, IPersistStream
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void SetError([In] int hresult, [In][MarshalAs(UnmanagedType.Interface)] IErrorInfo pErrorInfo);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void ReadXML([In][MarshalAs(UnmanagedType.Interface)] IStream Stream);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void WriteXML([In][MarshalAs(UnmanagedType.Interface)] IStream Stream);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void InterfaceSupportsErrorInfo([In] ref System.Guid riid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out System.Guid pClassID);
        /// <summary>
        /// IPersist and IPersistStream both declare GetClassID, so this explicit implementation
        /// gives the IPersistStream slot its own forwarded entry alongside the public one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out System.Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL passed as an int, and a nonzero value asks the object to clear
        /// its dirty flag once it has saved.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
