/*
 * Declares a COM interface for a domain that keeps a set of esriWorkspaceType values, added and
 * deleted one at a time. MakeList builds an IArray from a given IGPValue.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPWorkspaceDomain
	/// </summary>
	[ComImport]
	[Guid("7FEEBBDF-AF2E-4FE1-B28A-DB6BF5B9C869")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPWorkspaceDomain
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AddType([In]  ESRI.ArcGIS.Geodatabase.esriWorkspaceType Type);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void DeleteType([In]  ESRI.ArcGIS.Geodatabase.esriWorkspaceType Type);
		
		/// <summary>
		/// The list is returned as an IArray interface pointer rather than a managed collection.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IArray MakeList([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPValue pValue);
	}
}
