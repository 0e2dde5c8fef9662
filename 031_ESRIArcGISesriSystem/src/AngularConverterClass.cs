/*
 * Declares a creatable COM class that takes an angle as a double or a string in a given direction
 * type and unit, then reads it back in the same or another type and unit. The Get methods take no
 * angle, so they read the value kept by the COM object from an earlier Set call. GetString also
 * takes a precision.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.esriSystem
{
	[ComImport()]
	[Guid("4D380153-9B16-41AC-8F9F-A23D9C2DDFE4")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class AngularConverterClass : AngularConverter, IAngularConverter, IAngularConverter2
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool SetAngle([In] double angle, [In] esriDirectionType dt, [In] esriDirectionUnits du);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern double GetAngle([In] esriDirectionType dt, [In] esriDirectionUnits du);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool SetString([In] [MarshalAs(UnmanagedType.BStr)] string angle, [In] esriDirectionType dt, [In] esriDirectionUnits du);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetString([In] esriDirectionType dt, [In] esriDirectionUnits du, [In] int precision);
	}
}
