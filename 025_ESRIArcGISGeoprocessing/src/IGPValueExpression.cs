/*
 * Declares a COM interface, matched by its Guid and called through IUnknown in declared method
 * order, for an expression that is resolved to a value or rendered as text against an
 * IGPVariableManager.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
	using System;
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;
	
	/// <summary>
	/// Interface IGPValueExpression
	/// </summary>
	[ComImport]
	[Guid("1AC0728D-8DA6-4592-BCF9-7C3027F51F38")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IGPValueExpression
	{
		/// <summary>
		/// The manager argument is the interface declared in IGPVariableManager.cs, whose Add and
		/// Find hold variables by name.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.Geodatabase.IGPValue ResolveValue([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geoprocessing.IGPVariableManager pVariableManager);
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		ESRI.ArcGIS.esriSystem.IStringArray GetVariableNames();
		
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetAsText([In, MarshalAs(UnmanagedType.Interface)]  ESRI.ArcGIS.Geoprocessing.IGPVariableManager pVariableManager);
	}
}
