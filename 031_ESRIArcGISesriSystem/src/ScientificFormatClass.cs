/*
 * Wraps a COM number format that writes doubles in scientific notation and parses them back. It
 * also steps a value through Increment and can be cloned, compared and saved to a stream. Each
 * member is an extern InternalCall that the runtime forwards to the COM object named by the Guid,
 * so formatting rules and any state live only in that object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ESRI.ArcGIS.esriSystem
{
	[ClassInterface(ClassInterfaceType.None), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), Guid("7E4F471F-8E54-11D2-AAD8-000000000000")]
	public class ScientificFormatClass : ScientificFormat, INumberFormat, INumberFormatOperations, IScientificNumberFormat, IClone, IPersist, IPersistStream
	{
		/// <summary>
		/// The double goes in by value, and the BSTR result is converted to a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string ValueToString([In] double Value);

		/// <summary>
		/// The input crosses as a BSTR, and parsing and its failures happen inside the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double StringToValue([In] [MarshalAs(UnmanagedType.BStr)] string str);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double Increment([In] double Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		/// <summary>
		/// This is the reverse of the scale-format wrapper: the explicit slot belongs to
		/// IPersistStream, and the public GetClassID serves IPersist.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// _ULARGE_INTEGER carries the 64-bit size reported through IPersistStream, as an upper
		/// bound on the bytes Save writes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
	}
}
