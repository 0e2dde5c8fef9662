/*
 * Wraps a creatable COM resource object whose members forward to the native component registered
 * under the Guid, so its filters and enumeration position live on the native side. Filters are
 * handled through GetDefaultFilter, AddFilterSet and RemoveAllFilters, and contents are walked
 * with Reset and Next. The remaining members persist the object to a stream or to XML, and copy or
 * compare it through IClone.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.ReviewerEngine
{
	/// <summary>
	/// RevTopologyResourceClass
	/// </summary>
	[ComImport]
	[Guid("2583B05C-7B28-4FF8-B576-13CAC669541E")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class RevTopologyResourceClass : RevTopologyResource, IRevResource, IRevResourceContainer, IPersist, IPersistStream, IXMLSerialize, IClone, IRevResourceName
	{
		/// <summary>
		/// This property is read-only and typed as object, so callers must cast the value
		/// themselves.
		/// </summary>
		public virtual extern object Resource { get; }
		public virtual extern reviewerResourceType ResourceType { get; }
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IConstructableResourceFilter GetDefaultFilter();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveAllFilters();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddFilterSet([In, MarshalAs(UnmanagedType.Interface)] IRevResourceFilterSet ipFilterSet);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Reset();
		
		/// <summary>
		/// The result is marshaled as IUnknown, so it arrives as an untyped object that the caller
		/// has to cast.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object Next();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		/// <summary>
		/// This explicit implementation fills the GetClassID slot that IPersistStream inherits, so
		/// both interfaces reach the same native call as the public GetClassID.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
		
		/// <summary>
		/// fClearDirty is an int in COM BOOL form, so callers pass zero or nonzero rather than a
		/// bool.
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
