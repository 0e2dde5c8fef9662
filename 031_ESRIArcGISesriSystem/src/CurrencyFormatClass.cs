/*
 * Wraps a creatable COM number formatter that converts between doubles and text, steps a value
 * with Increment, and can be copied, compared and saved. The runtime forwards each extern call to
 * one COM instance. Settings restored through Load or copied through Assign therefore govern what
 * ValueToString, StringToValue and Increment produce.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using stdole;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("7E4F471A-8E54-11D2-AAD8-000000000000"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class CurrencyFormatClass : CurrencyFormat, INumberFormat, INumberFormatOperations, ESRI.ArcGIS.esriSystem.IClone, IPersist, IPersistStream
    {
        /// <summary>
        /// Clone and Assign both work through IClone, so the source or the copy may be any object
        /// exposing that interface, and the COM side decides whether a mismatched type is accepted.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out System.Guid pClassID);
        /// <summary>
        /// An explicit slot for IPersistStream.GetClassID is needed because IPersist declares a
        /// method of the same name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out System.Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        /// <summary>
        /// The text comes back as a BSTR and is converted to a managed string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public extern virtual string ValueToString([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double StringToValue([In, MarshalAs(UnmanagedType.BStr)] string str);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual double Increment([In] double Value);
    }
}
