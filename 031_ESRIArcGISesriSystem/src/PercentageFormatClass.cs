/*
 * Wraps a creatable COM object that formats a double as percentage text, parses such text back,
 * copies itself and saves to a stream. Every member is an extern InternalCall with no C# body, so
 * the runtime forwards each call to the COM object that this class's Guid names.
 * ClassInterfaceType.None means no class interface is generated, so callers reach these members
 * through the interfaces listed on the class.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.esriSystem
{

    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

	/// <summary>
	/// A class that formats a value as a percentage.
	/// </summary>

	[ComImport]
	[Guid("7E4F471B-8E54-11D2-AAD8-000000000000")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class PercentageFormatClass : PercentageFormat, INumberFormat, INumericFormat, IPercentageFormat, INumberFormatOperations, IClone, IPersist, IPersistStream
	{
		/// <summary>
		/// The BStr marshalling hands the COM string back as an ordinary managed string, and
		/// StringToValue sends its argument the same way.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string ValueToString([In] double Value);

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
		public virtual extern void GetClassID(out System.Guid pClassID);

		/// <summary>
		/// GetClassID is declared twice: the public member answers for IPersist, and this explicit
		/// one answers when the object is reached through an IPersistStream reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL carried as an int, so any nonzero value asks the object to
		/// clear its dirty state once the save has been written.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// Under the IPersistStream contract the out value is an upper bound, in bytes, on what
		/// Save will write, which lets a caller size the stream first.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
	}
}
#pragma warning restore 1591
