/*
 * Declares a COM interface for an ordered list of IGPValue items that can be appended, inserted at
 * an index, removed by index or cleared. It declares no read methods of its own.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPValues
	/// </summary>
	[ComImport]
	[Guid("8705C67F-8519-49C4-ABE3-A4783D45D947")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPValues
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Add([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		
		/// <summary>
		/// Unlike Add, which takes only the value, Insert takes an int position as well.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Insert([In]  int Index, [In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPValue pGPValue);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Remove([In]  int Index);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveAll();
	}
}
