/*
 * Exposes a COM geoprocessing tool for checking a tile cache through IGPFunction, with every
 * extern member passed by the runtime to the COM object for this Guid. Validate and Execute take
 * the same parameter array and environment manager, so one array can be checked and then run.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Validates the contents of an existing MapServer tile cache.
	/// </summary>
	[ComImport]
	[ClassInterface(ClassInterfaceType.None)]
	[Guid("D92FA6D3-EB38-45E8-8961-CEAA46AC8EF0")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class GPValidateMapServerCacheTilesClass : GPValidateMapServerCacheTiles, IGPFunction
	{
		// Methods
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		/// <summary>
		/// Returns a VARIANT, so the managed type of the result for the given parameter depends on
		/// what the COM side places in it.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		/// <summary>
		/// Returns nothing: results reach the caller through the message collection it passes in,
		/// and TrackCancel is the handle through which a run can be cancelled.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
	}
}
