/*
 * Wraps a COM domain object that decides whether a geoprocessing value belongs to it. The object
 * keeps a set of int type codes (AddType/DeleteType) and a set of viewing modes
 * (AddViewingMode/DeleteViewingMode, read by index). It can turn a value into an IArray list and
 * gives browse filters for open and save dialogs. IClone, IXMLSerialize and IPersistStream handle
 * copying and persistence, and every member is an extern InternalCall.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
namespace ESRI.ArcGIS.Geoprocessing
{
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("1D023050-2555-48FF-8149-58E96F661A58")]
    public class GPMapDomainClass : GPMapDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPMapDomain, IGxFilterInfo
    {
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IClone Clone();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In][MarshalAs(UnmanagedType.Interface)] IClone src);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In][MarshalAs(UnmanagedType.Interface)] IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In][MarshalAs(UnmanagedType.Interface)] IClone other);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In][MarshalAs(UnmanagedType.Interface)] IStream pstm);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
		/// <summary>
		/// Membership is reported as an IGPMessage rather than a bool, so the caller inspects the
		/// message to learn the outcome.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage MemberOf([In][MarshalAs(UnmanagedType.Interface)] IGPValue Value);
		/// <summary>
		/// Type is a plain int code; this wrapper does no range checking and passes it straight to
		/// the COM object.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddType([In] int Type);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DeleteType([In] int Type);
		/// <summary>
		/// The getter of an indexed ViewingMode property: Index picks an entry, and the int mode
		/// stored there is returned.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern int get_ViewingMode([In] int Index);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddViewingMode([In] int Mode);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DeleteViewingMode([In] int Mode);
		/// <summary>
		/// Builds an IArray from the given value on the COM side and returns it as an interface
		/// pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IArray MakeList([In][MarshalAs(UnmanagedType.Interface)] IGPValue pValue);
		/// <summary>
		/// IGxFilterInfo getter; returns the filters for opening items as an IArray.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IArray get_OpenGxObjectFilters();
		/// <summary>
		/// Returns the filters for saving items as an IArray, the counterpart of
		/// get_OpenGxObjectFilters.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IArray get_SaveGxObjectFilters();
    }
}
