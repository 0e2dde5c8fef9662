/*
 * Declares a COM interface holding IGPVariable objects keyed by name. Add takes a whole variable,
 * while Remove and Find take only the name, marshalled as a BSTR.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPVariableManager
	/// </summary>
	[ComImport]
	[Guid("FA365292-DB48-438A-860C-3CC58BF5B43A")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPVariableManager
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Add([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPVariable pVariable);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void Remove([In, MarshalAs(UnmanagedType.BStr)]  string Name);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveAll();
		
		/// <summary>
		/// Returns the variable stored under the given name as an IGPVariable interface pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPVariable Find([In, MarshalAs(UnmanagedType.BStr)]  string Name);
	}
}
