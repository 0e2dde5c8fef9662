/*
 * Wraps a creatable COM filter object, and every member is an extern call the runtime forwards to
 * the native component registered under the Guid. The class combines comparison against another
 * resource filter, stream persistence through Load, Save and GetSizeMax, XML persistence through
 * Serialize and Deserialize, and copying or comparing through IClone. No fields exist on the
 * managed side, so all of the object's state lives in the native component.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// RevTopologyElementTypeFilterClass
	/// </summary>
	[ComImport]
	[Guid("C0D3BBFD-EED6-470B-B6C6-4A199F396A9F")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RevTopologyElementTypeFilterClass : RevTopologyElementTypeFilter, IRevResourceFilter, IPersist, IPersistStream, IXMLSerialize, IClone, IRevTopologyElementTypeFilter 
	{
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Compare([In, MarshalAs(UnmanagedType.Interface)] IRevResourceFilter ipOtherResourceFilter);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		/// <summary>
		/// This explicit implementation fills the GetClassID slot that IPersistStream inherits, so
		/// calls through either IPersist or IPersistStream reach the native method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
		
		/// <summary>
		/// fClearDirty crosses as an int in COM BOOL form rather than as a managed bool, so callers
		/// pass zero or nonzero.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
	}
}
