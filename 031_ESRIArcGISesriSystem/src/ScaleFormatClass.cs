/*
 * Wraps a COM class that converts between map scales and their text form, computes a map-unit
 * value from an absolute scale, and offers calls named for saving and loading to the registry. The
 * class is marked ComImport with the Guid shown, so creating it makes the runtime create that COM
 * object. Every member here is an extern InternalCall, so each call is forwarded to the COM object
 * and no managed logic or managed state is involved. It can also be written to and read from a
 * stream, cloned, compared, and checked against a document version.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ESRI.ArcGIS.esriSystem
{
	/// <summary>
	/// FCanCreate lets managed code create the object with new. ClassInterfaceType.None means no
	/// generated class interface exists, so callers reach the object only through the listed
	/// interfaces.
	/// </summary>
	[TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport, Guid("7B759B6D-DF88-4AED-ADD7-6F53105B47A4")]
	public class ScaleFormatClass : ScaleFormat, IScaleFormat, IPersistStream, IPersist, IClone, IDocumentVersionSupportGEN
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double CalcMapUnitValue([In] double absoluteScale);

		/// <summary>
		/// The string result comes back as a COM BSTR and is turned into a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string ScaleToString([In] double Scale);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double StringToScale([In] [MarshalAs(UnmanagedType.BStr)] string scaleStr);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SaveToRegistry();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void LoadFromRegistry();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm);

		/// <summary>
		/// fClearDirty is a COM BOOL passed as int, so any nonzero value asks the object to clear
		/// its dirty state after saving.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);

		/// <summary>
		/// This explicit implementation gives IPersist its own slot. The public GetClassID above
		/// serves IPersistStream.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		extern void IPersist.GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] IClone other);

		/// <summary>
		/// The version is passed as an esriArcGISVersion enum value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsSupportedAtVersion([In] esriArcGISVersion docVersion);

		/// <summary>
		/// UnmanagedType.Struct marshals the return as a VARIANT, so the caller gets a boxed object
		/// and must test its runtime type.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object ConvertToSupportedObject([In] esriArcGISVersion docVersion);
	}
}
