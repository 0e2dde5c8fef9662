/*
 * Binds a COM number formatter for latitude and longitude values to .NET, forwarding every extern
 * InternalCall to the unmanaged object. Numbers pass through ValueToString, StringToValue,
 * Increment and GetDMS. Display settings stay inside the COM instance. They can be copied with
 * Clone or Assign, compared, or saved to and loaded from a stream. Some members are explicit
 * interface implementations, so they are reachable only through a reference of that interface
 * type.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("7E4F471D-8E54-11D2-AAD8-000000000000"), ClassInterface(ClassInterfaceType.None)]
    public class LatLonFormatClass : LatLonFormat, INumberFormat, INumericFormat, INumberFormatOperations, ILatLonFormat, ILatLonFormat2, IClone, IPersist, IPersistStream
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string ValueToString([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double StringToValue([In, MarshalAs(UnmanagedType.BStr)] string str);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double Increment([In] double Value);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetDMS([In] double Value, out int degrees, out int Minutes, out double Seconds);

        /// <summary>
        /// This GetDMS is a separate explicit slot from the public one above, and the runtime
        /// dispatches each through its own interface, so cast to ILatLonFormat2 to reach this one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ILatLonFormat2.GetDMS([In] double Value, out int degrees, out int Minutes, out double Seconds);
        /// <summary>
        /// ShowDirections, ShowZeroMinutes and ShowZeroSeconds exist only as explicit
        /// ILatLonFormat2 members, so code holding a LatLonFormatClass must cast before reading or
        /// setting them.
        /// </summary>
        extern bool ILatLonFormat2.ShowDirections { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern bool ILatLonFormat2.ShowZeroMinutes { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        extern bool ILatLonFormat2.ShowZeroSeconds { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        /// <summary>
        /// IPersistStream gets its own explicit GetClassID because the class also lists IPersist,
        /// whose slot the public GetClassID fills.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
