/*
 * Declares a COM interface for a Z domain. It holds a Z false origin and units and a Z range,
 * which are set directly or from a spatial reference and read back through out parameters or
 * GetSpatialReference.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPZDomain
	/// </summary>
	[ComImport]
	[Guid("61F57F76-AB2E-4EFC-9D2D-BEB6D13E1C54")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPZDomain
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetZFalseOriginAndUnits([In]  double falseZ, [In]  double zUnits);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetZFalseOriginAndUnits(out double falseZ, out double zUnits);
		
		/// <summary>
		/// The range getter and setter list their arguments in the same min, max order. Here the
		/// getter is declared before the setter, and that order fixes their vtable slots.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void GetZDomain(out double outZMin, out double outZMax);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetZDomain([In]  double inZMin, [In]  double inZMax);
		
		/// <summary>
		/// Specifies the z domain based on a spatial reference.
		/// </summary>
		/// <param name="pSpRef">[in] the spatial reference.</param>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void SetZDomainFromSpatialReference([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geometry.ISpatialReference pSpRef);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geometry.ISpatialReference GetSpatialReference();
	}
}
