/*
 * Wraps a creatable COM object that stores name/value pairs, lets callers read, set and remove
 * them singly or in groups, compare two sets, and copy or persist them. Every member is an extern
 * InternalCall, so each call is handed to the COM object behind this Guid and no storage logic
 * runs in C#. IPropertySet and IPropertySet2 share member names, so the public members answer for
 * one interface and an explicit copy of each is declared for IPropertySet2. Values cross the
 * boundary as VARIANTs, so managed code receives them as object and must cast them itself.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.esriSystem
{

    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

	/// <summary>
	/// A class to store one or more string and arbitrary type name/value pairs.
	/// </summary>

	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("588E5A11-D09B-11D1-AA7C-00C04FA33A15")]
    [ClassInterface(ClassInterfaceType.None)]
	public class PropertySetClass : PropertySet, IPropertySet, IPropertySet2, IXMLSerialize, IPersist, IPersistStream, IClone
    {
		/// <summary>
		/// UnmanagedType.Struct marks the return as a VARIANT, so the value comes back as a boxed
		/// object of whatever type was stored.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetProperty([In] [MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// names and the out values are both VARIANTs, so a group of names can be passed in one
		/// object and the matching values come back in one object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetProperties([In] [MarshalAs(UnmanagedType.Struct)] object names, [MarshalAs(UnmanagedType.Struct)] out object values);

		/// <summary>
		/// Both results are out parameters, so the caller passes no input and reads the names and
		/// values the COM object fills in.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetAllProperties([MarshalAs(UnmanagedType.Struct)] out object names, [MarshalAs(UnmanagedType.Struct)] out object values);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetProperty([In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] [MarshalAs(UnmanagedType.Struct)] object Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetProperties([In] [MarshalAs(UnmanagedType.Struct)] object names, [In] [MarshalAs(UnmanagedType.Struct)] object values);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IPropertySet PropertySet);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveProperty([In] [MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// Count is an extern property, so the InternalCall attribute sits on its getter instead of
		/// on the property.
		/// </summary>
		public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }

		/// <summary>
		/// This and the explicit members below reach the same COM object, but only when it is
		/// called through an IPropertySet2 reference.
		/// </summary>
		extern int IPropertySet2.Count
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
		}

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		extern object IPropertySet2.GetProperty([In] [MarshalAs(UnmanagedType.BStr)] string Name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPropertySet2.GetProperties([In] [MarshalAs(UnmanagedType.Struct)] object names, [MarshalAs(UnmanagedType.Struct)] out object values);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPropertySet2.GetAllProperties([MarshalAs(UnmanagedType.Struct)] out object names, [MarshalAs(UnmanagedType.Struct)] out object values);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPropertySet2.SetProperty([In] [MarshalAs(UnmanagedType.BStr)] string Name, [In] [MarshalAs(UnmanagedType.Struct)] object Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPropertySet2.SetProperties([In] [MarshalAs(UnmanagedType.Struct)] object names, [In] [MarshalAs(UnmanagedType.Struct)] object values);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern bool IPropertySet2.IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IPropertySet PropertySet);

		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPropertySet2.RemoveProperty([In] [MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// With no explicit IPropertySet2 copy, this public member serves whichever listed
		/// interface declares it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqualNoCase([In] [MarshalAs(UnmanagedType.Interface)] IPropertySet PropertySet);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out System.Guid pClassID);

		/// <summary>
		/// The explicit IPersistStream copy lets GetClassID also be called through an
		/// IPersistStream reference, besides the public one.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersistStream.GetClassID(out System.Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL carried as an int, and a nonzero value clears the dirty state
		/// after saving.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		/// <summary>
		/// The copy comes back as a COM interface pointer typed as IClone, so the caller casts it
		/// to use the set.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);
	}
}
#pragma warning restore 1591
