/*
 * Declares a COM dual interface for driving a native preferences dialog from managed code. The
 * dialog can be run with doModal, which returns a bool, or opened with show, then queried with
 * isShowing, moved, retitled and closed with hide. None of the members has a managed body; the
 * runtime forwards each call to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[ComImport, Guid("99F275B8-E7B5-40F5-933C-A2D00C7B118B")]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSEDisplayPreferencesDialog
	{
		/// <summary>
		/// DispId -515 is the standard DISPID_HWND, and the OLE_HANDLE alias carries the window
		/// handle as a 32-bit int.
		/// </summary>
		[ComAliasName("stdole.OLE_HANDLE")]
		[DispId(-515)]
		int hWnd
		{
			[DispId(-515)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: ComAliasName("stdole.OLE_HANDLE")]
			get;
		}

		[DispId(1610743809)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void helpFileName([In][MarshalAs(UnmanagedType.BStr)] string helpFileName);

		/// <summary>
		/// By default pageFlags is ITSE_SHOW_ALL_PREFERENCE_PAGES (3), the help button is shown and
		/// icons are hidden, so passing only graphDisplay gets that setup.
		/// </summary>
		[DispId(1610743810)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool doModal([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In] ITSEDisplayPreferencesPages pageFlags = ITSEDisplayPreferencesPages.ITSE_SHOW_ALL_PREFERENCE_PAGES, [In] bool showHelpButton = true, [In] bool showIcons = false);

		[DispId(1610743811)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void hide();

		[DispId(1610743812)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		bool isShowing();

		/// <summary>
		/// Takes the same parameters and defaults as doModal but returns nothing.
		/// </summary>
		[DispId(1610743813)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void show([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphDisplay graphDisplay, [In] ITSEDisplayPreferencesPages pageFlags = ITSEDisplayPreferencesPages.ITSE_SHOW_ALL_PREFERENCE_PAGES, [In] bool showHelpButton = true, [In] bool showIcons = false);

		[DispId(1610743814)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void setWindowPos([In] int left = 0, [In] int top = 0);

		/// <summary>
		/// Both coordinates go by reference in and out, so callers must pass initialised variables
		/// to read the position back.
		/// </summary>
		[DispId(1610743815)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void getWindowPos([In][Out] ref int left, [In][Out] ref int top);

		[DispId(1610743816)]
		string windowTitle
		{
			[DispId(1610743816)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[DispId(1610743816)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}
	}
}
