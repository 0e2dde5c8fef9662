/*
 * Wraps a native identifier object that can generate a new value, compare itself with another UID,
 * and be saved to a COM stream or to XML. Value is the default member both for .NET, through
 * DefaultMember, and for late-bound COM, through DispId 0. It is exchanged as a VARIANT, while
 * SubType is a separate int.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using System.Reflection;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("78FF7FA1-FB2F-11D1-94A2-080009EEBECB")]
	[ClassInterface(ClassInterfaceType.None)]
	[DefaultMember("Value")]
	public class UIDClass : IUID, UID, IPersist, IPersistStream, IXMLSerialize
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1)]
		public virtual extern void Generate();
	
		/// <summary>
		/// otherID is taken as the UID interface, so any object that implements UID can be
		/// compared.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(3)]
		public virtual extern bool Compare([In][MarshalAs(UnmanagedType.Interface)] UID otherID);

		/// <summary>
		/// The getter and setter both marshal as VARIANT, so strings and other value types pass
		/// through this one object-typed property.
		/// </summary>
		[DispId(0)]
		public virtual extern object Value { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Struct)] set; }

		public virtual extern int SubType { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }
	
		/// <summary>
		/// There are two GetClassID methods because IPersist and IPersistStream each declare one.
		/// This public method handles calls made through IPersist, and the explicit one below
		/// handles calls made through an IPersistStream reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
	}
}
