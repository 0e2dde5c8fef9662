/*
 * Declares a creatable COM class for license handling: product and extension codes go in, and
 * esriLicenseStatus values come back. The name methods turn codes into text, and
 * GetProductExtensions returns an ILicenseInfoEnum for a product.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.esriSystem
{
    	[ComImport()]
	[Guid("E01BE902-CC85-4B13-A828-02E789E0DDA9")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class AoInitializeClass : AoInitialize, IAoInitialize, ISupportErrorInfo, ILicenseInformation
	{
		/// <summary>
		/// Status methods return their outcome as an esriLicenseStatus value, so callers must test
		/// it; only a failing HRESULT becomes an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern esriLicenseStatus IsProductCodeAvailable([In] esriLicenseProductCode ProductCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern esriLicenseStatus IsExtensionCodeAvailable([In] esriLicenseProductCode ProductCode, [In] esriLicenseExtensionCode extensionCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern esriLicenseStatus Initialize([In] esriLicenseProductCode ProductCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern esriLicenseStatus CheckOutExtension([In] esriLicenseExtensionCode extensionCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern esriLicenseStatus CheckInExtension([In] esriLicenseExtensionCode extensionCode);

		/// <summary>
		/// Shutdown returns nothing, so it can report trouble only through an exception.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Shutdown();

		/// <summary>
		/// No argument is taken, so the product returned comes from state held in the COM object by
		/// earlier calls.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern esriLicenseProductCode InitializedProduct();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool IsExtensionCheckedOut([In] esriLicenseExtensionCode extensionCode);

		/// <summary>
		/// Declared void, so S_OK and S_FALSE both return normally, and only a failing HRESULT
		/// throws.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void InterfaceSupportsErrorInfo([In] ref Guid riid);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetLicenseProductName([In] esriLicenseProductCode ProductCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		public virtual extern string GetLicenseExtensionName([In] esriLicenseExtensionCode extensionCode);

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Interface)]
		public virtual extern ILicenseInfoEnum GetProductExtensions([In] esriLicenseProductCode ProductCode);
	}
}
