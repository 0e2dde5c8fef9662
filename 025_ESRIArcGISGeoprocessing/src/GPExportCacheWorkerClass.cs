using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// COM class wrapper for the worker form of the cache export tool, created through its own
	/// registered GUID. Members are InternalCall externs forwarded to the native object, so
	/// signatures, parameter order and MarshalAs settings must match the native IGPFunction layout
	/// exactly; reordering or retyping a member shifts the vtable and calls the wrong method.
	/// </summary>
	[Guid("95324251-DC6C-4FB7-9795-5DC875AF6834")]
	[ClassInterface(ClassInterfaceType.None)]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ComImport]
	public class GPExportCacheWorkerClass : GPExportCacheWorker, IGPFunction
	{
		#region Class Methods

		/// <summary>
		/// Determines if the tool is licensed for execution.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsLicensed();

		/// <summary>
		/// Returns the renderer used for a tool parameter.
		/// </summary>
		/// <param name="pParam">[in] The tool parameter.</param>
		/// <returns>The renderer for the parameter.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

		/// <summary>
		/// Validates a tool by returning a message collection, a collection of errors during tool validation.
		/// </summary>
		/// <param name="paramvalues">[in] An array of ESRI Geoprocessing Parameters.</param>
		/// <param name="updateValues">[in] True to allow the validate method to make and return changes to the parameter values.</param>
		/// <param name="envMgr">[in] An IGPEnvironmentManager containing a collection of geoprocessing environments.</param>
		/// <returns>OUT: The message collection, a collection of errors during tool validation.</returns>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

		/// <summary>
		/// Executes a tool. Writes processing info to IGPMessages.
		/// </summary>
		/// <param name="paramvalues">[in] An array of ESRI Geoprocessing Parameters.</param>
		/// <param name="TrackCancel">[in] An ITrackCancel listener interface for the operation (use null if not being used).</param>
		/// <param name="envMgr">[in] An IGPEnvironmentManager containing a collection of geoprocessing environments.</param>
		/// <param name="message">[in] The IGPMessages object to write error and other messages to.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);

		#endregion

	}
}
