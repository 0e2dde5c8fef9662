/*
 * Wraps a native set of boolean flags that are written and read by name, with a separate getter
 * that reads a flag value by int index.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("23D488E6-6C77-47E8-948B-CCEEE3589CA2")]
	[ClassInterface(ClassInterfaceType.None)]
	public class XMLFlagsClass : XMLFlags, IXMLFlags
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetFlag([In][MarshalAs(UnmanagedType.BStr)] string Name, [In] bool FlagValue);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool GetFlag([In][MarshalAs(UnmanagedType.BStr)] string Name);
	
		/// <summary>
		/// This is an indexed property getter marked SpecialName, so it is called as an ordinary
		/// method with the position.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[SpecialName]
		public virtual extern bool get_FlagValue([In] int Index);
	}
}
