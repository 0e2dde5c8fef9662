/*
 * Declares an extended COM function contract on top of the members of IGPFunction. It adds
 * read-only descriptive properties: names, parameter info, a dialog class id, a full name, and
 * help and metadata entries. It also adds two update hooks, UpdateParameters and UpdateMessages.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;

using ESRI.ArcGIS.Display;
using ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.Geometry;
using ESRI.ArcGIS.Carto;
using ESRI.ArcGIS.esriSystem;

using ESRI.ArcGIS.Geoprocessing;
using ESRI.ArcGIS.DataSourcesNetCDF;
using ESRI.ArcGIS.DataSourcesFile;
using ESRI.ArcGIS.GeoDatabaseDistributed;
using ESRI.ArcGIS.GeoAnalyst;
using ESRI.ArcGIS.Server;

using ESRI.ArcGIS.DataSourcesRaster;
using ESRI.ArcGIS.GISClient;

namespace ESRI.ArcGIS.Geoprocessing
{
	/// <summary>
	/// The interface extends IGPFunction only on the .NET side. The runtime lays out a ComImport
	/// interface's vtable from its own declared members, which is why the base members are declared
	/// again below.
	/// </summary>
	[Guid("2CB3B43D-0077-449E-BB2D-EAF5C054B330")]
	[ComImport]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPFunction2 : IGPFunction
	{
	
		/// <summary>
		/// DispIds matter only to IDispatch callers. With InterfaceIsIUnknown these calls go by
		/// vtable slot, so the eight properties take the first slots after IUnknown's three.
		/// </summary>
		[DispId(1610678272)]
		string Name 
		{
		    [return: MarshalAs(UnmanagedType.BStr)]
    	    get; 
		}

		[DispId(1610678273)]
		string DisplayName 
		{
	        [return: MarshalAs(UnmanagedType.BStr)]
    	    get; 
		}

		[DispId(1610678274)]
		IArray ParameterInfo 
		{
		    [return: MarshalAs(UnmanagedType.Interface)]
    	    get;
		}

		[DispId(1610678275)]
		UID DialogCLSID 
		{
		    [return: MarshalAs(UnmanagedType.Interface)]
    	    get;
		}

		[DispId(1610678276)]
		IName FullName 
		{
		    [return: MarshalAs(UnmanagedType.Interface)]
    	    get;
		}

		[DispId(1610678277)]
		string HelpFile 
		{
		    [return: MarshalAs(UnmanagedType.BStr)]
    	    get;
		}

		[DispId(1610678278)]
		int HelpContext 
		{
    	    get;
		}

		[DispId(1610678279)]
		string MetadataFile 
		{
		    [return: MarshalAs(UnmanagedType.BStr)]
    	    get;
		}

		/// <summary>
		/// The redeclared base members sit after the properties, so their slots on this interface
		/// differ from their slots on IGPFunction; keep this order.
		/// </summary>
		bool IsLicensed();


		[return: MarshalAs(UnmanagedType.Struct)]
		object GetRenderer([In][MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);

		[return: MarshalAs(UnmanagedType.Interface)]
		IGPMessages Validate([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);

		void Execute([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In][MarshalAs(UnmanagedType.Interface)] IGPMessages message);

		/// <summary>
		/// Both update hooks take the same parameter array and environment manager as Validate and
		/// Execute, and UpdateMessages also receives the message object.
		/// </summary>
		void UpdateParameters([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr);

		void UpdateMessages([In][MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In][MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager pEnvMgr, [In][MarshalAs(UnmanagedType.Interface)]  IGPMessages Messages);


	}
  
}
