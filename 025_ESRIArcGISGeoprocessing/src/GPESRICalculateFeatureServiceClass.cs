/*
 * Exposes a COM-creatable geoprocessing function to .NET code. No member has a managed body: each
 * extern InternalCall is forwarded by the runtime to the COM object created from the Guid
 * attribute. Arguments and results are converted as each MarshalAs attribute specifies, and a
 * failing HRESULT from the COM side surfaces here as a managed exception.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.GeoAnalyst;
using ESRI.ArcGIS.esriSystem;


namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Summary description for GPESRICalculateFeatureService.
	/// </summary>
	[
	ComImport,
	Guid("32AEE0CE-9F71-49D6-9038-7D7F36A7143C"),
	ClassInterface(ClassInterfaceType.None),
	TypeLibType(TypeLibTypeFlags.FCanCreate)
	]
	public class GPESRICalculateFeatureServiceClass : GPESRICalculateFeatureService, IGPFunction
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		/// <summary>
		/// The result crosses as a COM VARIANT and arrives as a boxed object, so callers must cast
		/// it to the type they expect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		/// <summary>
		/// The updateValues flag crosses as a plain bool, and the returned messages come back as a
		/// COM interface pointer held by a runtime wrapper.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
	}
}
