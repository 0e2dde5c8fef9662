#pragma warning disable 1591

namespace ESRI.ArcGIS.esriSystem
{

    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

	/// <summary>
	/// An object for managing the info. about the SSL protocols supported.
	/// </summary>
	
	[ComImport]
	[Guid("D5853DC9-D6A6-467A-9577-3357CCCD786A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
	public class SSLInfoClass : SSLInfo, ISSLInfo
	{
		/// <summary>
		/// Loads the stored SSL settings into this object; call it before reading them.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ReadSSLInfo();

		/// <summary>
		/// Saves the settings currently held on this object back to storage.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteSSLInfo();
	}
}
#pragma warning restore 1591
