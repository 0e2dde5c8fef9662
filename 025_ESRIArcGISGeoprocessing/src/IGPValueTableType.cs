/*
 * Declares a COM interface describing the columns of a value table. Each column is addressed by an
 * integer Index and carries a data type, display name, width, control class id and read-only flag.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPValueTableType
	/// </summary>
	[ComImport]
	[Guid("2FA954BA-3399-4C5F-9202-9EE91C54B764")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPValueTableType
	{
		/// <summary>
		/// Members marked SpecialName with get_ or set_ prefixes are indexed property accessors. C#
		/// cannot declare named indexed properties, so they appear here as plain methods taking
		/// Index.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		int get_Width([In]  int Index);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.BStr)]
		string get_DisplayName([In]  int Index);
		
		/// <summary>
		/// Supplies a column's data type, name, width and control class id in one call, while the
		/// getters above read those attributes back one at a time by Index.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		void AddDataType([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geodatabase.IGPDataType pDataType, [In, MarshalAs(UnmanagedType.BStr)]  string DisplayName, [In]  int Width, [In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.esriSystem.UID CLSID);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		void RemoveDataType([In]  int Index);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.UID get_ControlCLSID([In]  int Index);
		
		/// <summary>
		/// The read-only flag has both a setter and a getter, unlike the other column attributes,
		/// which can only be given through AddDataType.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		void set_ReadOnly([In]  int Index, [In]  bool pReadOnly);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		bool get_ReadOnly([In]  int Index);
	}
}
