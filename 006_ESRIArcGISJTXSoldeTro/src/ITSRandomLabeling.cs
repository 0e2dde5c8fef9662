/*
 * Declares a COM interface whose run call is forwarded to the native object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("9CEA587C-44DF-4C2E-AB72-24CFE5960A9F")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSRandomLabeling : ITSObject
	{
		[DispId(1610743808)]
		int ID
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[DispId(1610743808)]
			get;
		}

		/// <summary>
		/// run returns the native bool. A failing HRESULT throws instead of returning false.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[DispId(1610809344)]
		bool run();
	}
}
