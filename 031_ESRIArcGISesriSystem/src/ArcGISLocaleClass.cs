/*
 * Declares a creatable COM class with three argument-less void methods. No value crosses these
 * calls, so what each one sets is decided inside the COM object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.esriSystem
{
	[ComImport()]
	[Guid("495EC746-46D4-4A6E-BD06-3A08C38465CA")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class ArcGISLocaleClass : ArcGISLocale, IArcGISLocale
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetLocale();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetThreadLocale();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetThreadUILocale();
	}
}
