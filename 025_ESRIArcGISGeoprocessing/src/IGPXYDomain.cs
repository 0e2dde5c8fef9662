/*
 * Declares a COM interface for an XY domain. It can be set from bounds, from a spatial reference
 * or from an envelope, and read back as bounds, as false origin and units, as an extent or as a
 * spatial reference.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPXYDomain
	/// </summary>
	[ComImport]
	[Guid("DA17857C-B50A-47EF-BD28-0FD2B88BA7C8")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPXYDomain
	{
		/// <summary>
		/// Bounds are passed in XMin, XMax, YMin, YMax order, the same order in which GetDomain
		/// fills its out parameters.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetDomain([In]  double XMin, [In]  double XMax, [In]  double YMin, [In]  double YMax);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetDomain(out double XMin, out double XMax, out double YMin, out double YMax);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetFalseOriginAndUnits([In]  double falseX, [In]  double falseY, [In]  double xyUnits);
		
		/// <summary>
		/// The out parameters map to COM output pointers, so one call returns all three values.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetFalseOriginAndUnits(out double falseX, out double falseY, out double xyUnits);
		
		/// <summary>
		/// Specifies the domain of the XY domain based on a spatial reference.
		/// </summary>
		/// <param name="pSpRef">[in] the spatial reference.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetDomainFromSpatialReference([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geometry.ISpatialReference pSpRef);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetDomainFromExtent([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geometry.IEnvelope pExtent);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.IEnvelope GetExtent();
		
		/// <summary>
		/// Members must keep their declared order, because an IUnknown interface is called by
		/// vtable slot position.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        ESRI.ArcGIS.Geometry.ISpatialReference GetSpatialReference();
    }
}
