/*
 * Wraps a COM shortcut-name object. Open returns the object the name refers to as an IUnknown,
 * NameString gives its text, and the object can be persisted to a stream. The runtime forwards
 * each call to the COM class identified by the Guid.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ESRI.ArcGIS.esriSystem
{
	[ComImport, Guid("3BEB09E4-3941-4A07-9D1A-EC2B43BA7D50"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class ShortcutNameClass : ShortcutName, IName, IFileName, IShortcutName, IPersistStream
	{
		/// <summary>
		/// The result is typed only as object, so callers must cast it to the interface they
		/// expect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object Open();
		/// <summary>
		/// The string is marshaled back as a BSTR.
		/// </summary>
		public virtual extern string NameString { [return: MarshalAs(UnmanagedType.BStr)] get; }

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
	}
}
