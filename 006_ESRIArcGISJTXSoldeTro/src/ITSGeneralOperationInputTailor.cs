using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS.JTX.SoldeTro;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// Represents a general operation input tailor.
	/// </summary>
	[ComImport, Guid("9D700A6F-1592-4962-BD41-63910E9B0100"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSGeneralOperationInputTailor : ITSObject
	{
		/// <summary>
		/// Identifies this object.
		/// </summary>
		/// <returns>Property</returns>
		[DispId(1610743808)]
		int ID { [MethodImpl(MethodImplOptions.InternalCall)] [DispId(1610743808)] get; }

	}
}
