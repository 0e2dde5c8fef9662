/*
 * Wraps a creatable COM collection of topology rule objects, and all members are extern calls
 * forwarded to the native component registered under the Guid, so the rules are held on the native
 * side. Rules go in through AddRevTopologyRule and come out by integer position through
 * GetRevTopologyRule. The whole collection can be saved to or loaded from a stream or XML, and
 * copied or compared through IClone.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// RevTopologyRulesCollectionClass
	/// </summary>
	[ComImport]
	[Guid("68E831FB-CE39-419A-A7CF-B6073CECE8E9")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RevTopologyRulesCollectionClass : RevTopologyRulesCollection, IRevTopologyRulesCollection, IPersist, IPersistStream, IXMLSerialize, IClone 
	{
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddRevTopologyRule([In, MarshalAs(UnmanagedType.Interface)] IRevTopologyRule ipRevTopologyRule);
		
		/// <summary>
		/// index is a plain int with no managed-side range check, so any bounds handling happens
		/// inside the native call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IRevTopologyRule GetRevTopologyRule([In] int index);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		/// <summary>
		/// This explicit implementation fills the GetClassID slot that IPersistStream inherits, so
		/// both interfaces resolve to the native method.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
		
		/// <summary>
		/// fClearDirty is passed as an int in COM BOOL form, so callers pass zero or nonzero.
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
