/*
 * Wraps the COM class whose Guid this type carries, so a .NET caller can use it as a geoprocessing
 * value. Every member is an extern InternalCall stub, so each call goes to the COM object, and
 * arguments and results are marshaled as their attributes say. Through IGPValue the object reports
 * its data type, can be emptied, and converts to and from text. Through IGPMDomain it holds an M
 * false origin, M units and an M min/max range, and can take these from a spatial reference.
 * IClone, IXMLSerialize and IPersistStream let it be copied, written to XML, or saved to and
 * loaded from a binary stream.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Windows.Forms;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ClassInterfaceType.None means no class interface is generated, so late-bound callers reach
    /// these members only through the interfaces listed here.
    /// </summary>
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("84259B9E-73C9-462A-BEB1-3BB3051E593A"), ClassInterface(ClassInterfaceType.None)]
    public class GPMDomainClass : GPMDomain, IGPValue, IGPMDomain, IClone, IXMLSerialize, IPersistStream
    {
		/// <summary>
		/// SpecialName marks this as the getter of the DataType property; the result comes back as
		/// a COM interface pointer wrapped for .NET.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPDataType get_DataType();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEmpty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Empty();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetAsText();
		/// <summary>
		/// The text is sent as a BSTR, and the result is an IGPMessage rather than an exception, so
		/// callers should inspect it after parsing.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessage SetAsText([In][MarshalAs(UnmanagedType.BStr)] string text);
		/// <summary>
		/// Both values go in by value; GetMFalseOriginAndUnits below hands the stored pair back
		/// through out parameters.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetMFalseOriginAndUnits([In] double falseM, [In] double mUnits);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetMFalseOriginAndUnits(out double falseM, out double mUnits);
		/// <summary>
		/// Min and max come back through out parameters, so the caller needs no preallocated
		/// storage.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetMDomain(out double outMMin, out double outMMax);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetMDomain([In] double inMMin, [In] double inMMax);
		/// <summary>
		/// The spatial reference is passed as a COM interface pointer; the M range is taken from it
		/// instead of being set directly by SetMDomain.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetMDomainFromSpatialReference([In][MarshalAs(UnmanagedType.Interface)] ISpatialReference pSpRef);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ISpatialReference GetSpatialReference();
		/// <summary>
		/// Clone returns IClone, so callers cast the copy to GPMDomain or another implemented
		/// interface before using it.
		/// </summary>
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
		/// <summary>
		/// fClearDirty is an int standing for a COM BOOL, so any nonzero value means true.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
		/// <summary>
		/// The maximum size is written into an _ULARGE_INTEGER out parameter, the unsigned 64-bit
		/// struct that COM streams use.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
    }
}
