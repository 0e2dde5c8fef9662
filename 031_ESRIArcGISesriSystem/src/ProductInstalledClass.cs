#pragma warning disable 1591

namespace ESRI.ArcGIS.esriSystem
{

    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

	/// <summary>
	/// A class that provides information about the installed ArcGIS products.
	/// </summary>
	
	[ComImport]
	[Guid("872135D9-837D-48D6-8D25-81E874D8AE82")]
	[ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class ProductInstalledClass : ProductInstalled, IProductInstalled
	{
		/// <summary>
		/// The enum value is passed straight to native code; only that code decides which products
		/// count as installed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsProductInstalled([In] esriProductInstalled ProductInstalled);
	}
}
#pragma warning restore 1591
