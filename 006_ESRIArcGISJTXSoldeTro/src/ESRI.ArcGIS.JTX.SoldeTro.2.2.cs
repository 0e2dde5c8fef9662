/*
 * Declares fixed integer option sets for the native graph objects. Each enum carries a
 * type-library GUID and explicit values, so the number sent across COM never depends on member
 * order. The caption-position and scale-by enums type properties of the print helper.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	[Guid("6A892FDF-A57F-4D3D-ADE9-7A6915CB449B")]
	public enum ITSEPrintArea
	{
		ITSE_PRINT_ENTIRE_GRAPH = 0,
		ITSE_PRINT_CURRENT_WINDOW = 1,
		ITSE_PRINT_CURRENT_SELECTION = 2
	}

	[Guid("F3D3DFB1-5D14-48DB-95FC-B3111C0EF246")]
	public enum ITSEPrintCaptionPosition
	{
		ITSE_CAPTION_POSITION_TOPLEFT = 0,
		ITSE_CAPTION_POSITION_TOPCENTER = 1,
		ITSE_CAPTION_POSITION_TOPRIGHT = 2,
		ITSE_CAPTION_POSITION_BOTTOMLEFT = 3,
		ITSE_CAPTION_POSITION_BOTTOMCENTER = 4,
		ITSE_CAPTION_POSITION_BOTTOMRIGHT = 5
	}

	[Guid("9663F228-871A-4E64-A834-6545F8272D0D")]
	public enum ITSEPrintScaleBy
	{
		ITSE_SCALE_BY_PAGES = 0,
		ITSE_SCALE_BY_ACTUALSIZE = 1,
		ITSE_SCALE_BY_CURRENTZOOM = 2
	}

	[Guid("504F0874-E85A-4E23-9D3F-2820CE06C219")]
	public enum ITSEQuickKeyAction
	{
		ITSE_ACTION_ZOOM_IN = 0,
		ITSE_ACTION_ZOOM_OUT = 1,
		ITSE_ACTION_SCROLL_UP = 2,
		ITSE_ACTION_SCROLL_DOWN = 3,
		ITSE_ACTION_SCROLL_LEFT = 4,
		ITSE_ACTION_SCROLL_RIGHT = 5,
		ITSE_ACTION_PAGE_UP = 6,
		ITSE_ACTION_PAGE_DOWN = 7,
		ITSE_ACTION_PAGE_LEFT = 8,
		ITSE_ACTION_PAGE_RIGHT = 9,
		ITSE_ACTION_MOVESELECTED_UP = 10,
		ITSE_ACTION_MOVESELECTED_DOWN = 11,
		ITSE_ACTION_MOVESELECTED_LEFT = 12,
		ITSE_ACTION_MOVESELECTED_RIGHT = 13,
		ITSE_ACTION_MOVESELECTED_UP_10 = 14,
		ITSE_ACTION_MOVESELECTED_DOWN_10 = 15,
		ITSE_ACTION_MOVESELECTED_LEFT_10 = 16,
		ITSE_ACTION_MOVESELECTED_RIGHT_10 = 17,
		ITSE_ACTION_DELETE = 18,
		/// <summary>
		/// NONE is 19, not zero, so default(ITSEQuickKeyAction) or an unset field reads as
		/// ITSE_ACTION_ZOOM_IN rather than as no action.
		/// </summary>
		ITSE_ACTION_NONE = 19
	}
}
