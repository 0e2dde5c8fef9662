/*
 * Declares a COM-imported class in which every member is an extern InternalCall stub, so the
 * runtime forwards each call to the native object registered under the class Guid and no logic
 * runs in managed code. One object serves cloning, XML serialization, stream persistence,
 * geoprocessing domain membership and field-type filtering, plus two string lists of key fields
 * and exclude fields addressed by int index. Managed code adds no checks: argument ranges and call
 * order are left wholly to the native object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{

	/// <summary>
	/// ClassInterfaceType.None means no class interface is generated, so callers reach members
	/// through the listed interfaces or this class. FCanCreate together with ComImport lets new
	/// create the native object from the Guid.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("C06E2425-30D9-4C9D-8CD3-7FE243B3AFCB")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPMeasureFieldsDomainClass : GPMeasureFieldsDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPFieldDomain, IGPMeasureFieldsDomain
	{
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
		public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is a raw int, as in COM's IPersistStream, where nonzero asks the object to
		/// clear its dirty flag after saving.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// Reports, through an out struct, the most bytes Save may write, as in the IPersistStream
		/// contract.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		/// <summary>
		/// The result is a message interface reference rather than a bool, so callers inspect the
		/// returned object instead of testing a flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage MemberOf([In] [MarshalAs(UnmanagedType.Interface)] IGPValue Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddType([In] esriFieldType Type);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DeleteType([In] esriFieldType Type);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IArray MakeList([In] [MarshalAs(UnmanagedType.Interface)] IGPValue pValue);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetIndexFilter([In] bool Filter, [In] bool Type);

		/// <summary>
		/// Method form of an indexed property; the BSTR result is copied into a managed string by
		/// the interop marshaler.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_KeyField([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddKeyField([In] [MarshalAs(UnmanagedType.BStr)] string Name);

		/// <summary>
		/// No managed bounds check guards Index; whatever an out-of-range index causes comes from
		/// the native call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveKeyField([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string get_ExcludeField([In] int Index);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddExcludeField([In] [MarshalAs(UnmanagedType.BStr)] string Name);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveExcludeField([In] int Index);
	}
}
