/*
 * Wraps a native converter that rescales a double from one esriUnits value to another. It also
 * builds a display string for a unit in a chosen esriCaseAppearance, with a bool for plural form.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("2F65C2F2-701B-4E11-9157-FC4A3D0B6069")]
	[ClassInterface(ClassInterfaceType.None)]
	public class UnitConverterClass : UnitConverter, IUnitConverter
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double ConvertUnits([In] double dValue, [In] esriUnits inUnits, [In] esriUnits outUnits);
	
		/// <summary>
		/// The string comes back as a BSTR and is marshalled into a managed string.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string EsriUnitsAsString([In] esriUnits units, [In] esriCaseAppearance appearance, [In] bool bPlural);
	}
}
