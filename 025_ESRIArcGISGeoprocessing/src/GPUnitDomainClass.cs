/*
 * Wraps a COM unit-domain coclass so .NET code can create it and call it directly, with every
 * member an extern call dispatched to the COM instance. The class declares no fields, so all state
 * lives in the COM instance. That state includes a value domain and a unit domain set and read as
 * a pair, separate linear, areal and time unit settings, and its persisted form. The object can be
 * copied through the IClone members, written to and read from XML, or saved to and loaded from a
 * COM stream.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;
namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Constructing an instance activates the coclass through the CLSID in the Guid attribute, and
	/// ClassInterfaceType.None means no class interface is generated for it.
	/// </summary>
	[ComImport()]
	[Guid("12CEEB53-2F36-43E2-8524-A79DBBBA24E6")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPUnitDomainClass : GPUnitDomain, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.Geodatabase.IGPDomain, IGPUnitDomain, ESRI.ArcGIS.Geodatabase.IGxFilterInfo
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Assign([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone src);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsEqual([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsIdentical([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClone other);

		/// <summary>
		/// Serialize and Deserialize both work through a caller-supplied IXMLSerializeData object,
		/// so the XML form moves through that object and not through a return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetClassID(out Guid pClassID);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsDirty();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Load([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm);

		/// <summary>
		/// fClearDirty is declared as an int, so callers pass zero or nonzero rather than a bool.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Save([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

		/// <summary>
		/// The size comes back through an out _ULARGE_INTEGER struct rather than a return value.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessage MemberOf([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPValue Value);

		/// <summary>
		/// Both domains go in with one call, and GetDomains returns them through two out parameters
		/// in the same order, value domain first and unit domain second.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetDomains([In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain pValueDomain, [In] [MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPDomain pUnitDomain);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetDomains([MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IGPDomain ppValueDomain, [MarshalAs(UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IGPDomain ppUnitDomain);

		/// <summary>
		/// Each unit kind has its own setter and getter with its own enum type, and each getter
		/// returns through an out parameter.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetLinearUnitType([In] ESRI.ArcGIS.esriSystem.esriUnits Units);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetLinearUnitType(out ESRI.ArcGIS.esriSystem.esriUnits Units);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetArealUnitType([In] ESRI.ArcGIS.esriSystem.esriAreaUnits Units);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetArealUnitType(out ESRI.ArcGIS.esriSystem.esriAreaUnits Units);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetTimeUnitType([In] ESRI.ArcGIS.esriSystem.esriTimeUnits Units);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetTimeUnitType(out ESRI.ArcGIS.esriSystem.esriTimeUnits Units);

		public virtual extern ESRI.ArcGIS.esriSystem.IArray OpenGxObjectFilters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}

		public virtual extern ESRI.ArcGIS.esriSystem.IArray SaveGxObjectFilters
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
	}
}
