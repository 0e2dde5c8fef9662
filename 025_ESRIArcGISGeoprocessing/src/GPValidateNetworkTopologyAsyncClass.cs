/*
 * Exposes a COM geoprocessing tool for network topology validation through IGPFunction, each
 * extern member being served by the COM object the runtime creates for this Guid. The parameter
 * array given to Validate is the same type later given to Execute, along with an environment
 * manager.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// Validates the topology of a network.
	/// </summary>
	[ComImport]
	[Guid("74737278-E63E-4A77-84D2-18A5608765C8")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class GPValidateNetworkTopologyAsyncClass : GPValidateNetworkTopologyAsync, IGPFunction
	{
		// Methods
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
		/// <summary>
		/// The verdict on the parameter values comes back as a message collection, with
		/// updateValues passed through as a plain flag.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ESRI.ArcGIS.Geodatabase.IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
		/// <summary>
		/// Has no return value: progress and errors go into the passed message object, while
		/// TrackCancel lets the caller stop the run.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages message);
	}
}
