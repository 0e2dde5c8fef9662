/*
 * Declares three COM interfaces through which managed code drives native graph-editing objects: a
 * paste tool, a print helper and a random-layout command. Each is marked ComImport and has no
 * managed body, so the runtime forwards every property access and method call to the native
 * object. Because each is dual, that call goes by vtable slot, or through IDispatch using the
 * member's DispId. The paste tool and the layout command each receive their collaborating object,
 * a clipboard control or a graph manager, through an init method. The print helper keeps its
 * settings as properties and has two print methods, one with no arguments and one taking a
 * rectangle.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// With no managed implementation, the declared member order must match the native vtable.
	/// Inserting, removing or reordering a member shifts every later call into the wrong slot, and
	/// the same holds for the two interfaces below.
	/// </summary>
	[ComImport]
	[Guid("D16BA883-E654-4732-AA5A-2D1FDFF8F6DA"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSEPasteTool : ITSETool
	{
		/// <summary>
		/// Only a getter is declared, so ID cannot be assigned from C#. A getter and setter share
		/// one DispId, which is why each read-write property advances the id by two and this
		/// read-only one by one.
		/// </summary>
		[DispId(1610743808)] int ID{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)] get;}
		/// <summary>
		/// Strings cross as BSTRs, so the marshaller converts between a .NET string and a native
		/// BSTR on each get and set.
		/// </summary>
		[DispId(1610743809)] string cursorFileName{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743809)][param: In][param: MarshalAs(UnmanagedType.BStr)] set;}
		[DispId(1610743811)] int cursorAppHandle{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743811)][param: In] set;}
		[DispId(1610743813)] int cursorID{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743813)][param: In] set;}
		[DispId(1610743815)] bool disableHitTestOnMouseMove{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743815)][param: In] set;}
		[DispId(1610743817)] string mouseDownCursorFileName{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743817)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743817)][param: In][param: MarshalAs(UnmanagedType.BStr)] set;}
		[DispId(1610743819)] int mouseDownCursorAppHandle{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743819)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743819)][param: In] set;}
		[DispId(1610743821)] bool isMagnified{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743821)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743821)][param: In] set;}
		[DispId(1610743823)] double magnificationLevel{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743823)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743823)][param: In] set;}
		/// <summary>
		/// Colours here and on the print helper are plain 32-bit ints. Nothing in this declaration
		/// fixes how the channels are packed, so values pass through unchanged.
		/// </summary>
		[DispId(1610743825)] int magnifyingGlassBorderColor{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743825)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743825)][param: In] set;}
		[DispId(1610743827)] int magnifyingGlassHeight{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743827)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743827)][param: In] set;}
		[DispId(1610743829)] int magnifyingGlassWidth{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743829)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743829)][param: In] set;}
		[DispId(1610743831)] int mouseDownCursorID{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743831)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743831)][param: In] set;}
		/// <summary>
		/// Marshalled as a VARIANT, so a value or any COM object can be stored here. Callers must
		/// cast it back to the type they need.
		/// </summary>
		[DispId(1610743833)] object userObject{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743833)][return: MarshalAs(UnmanagedType.Struct)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743833)][param: In][param: MarshalAs(UnmanagedType.Struct)] set;}
		/// <summary>
		/// Unlike userObject, which is a VARIANT, this carries only a 32-bit integer, passed by
		/// value.
		/// </summary>
		[DispId(1610743835)] int userData{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743835)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743835)][param: In] set;}
		[DispId(1610743837)] double zoomedMagnificationFactor{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743837)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610743837)][param: In] set;}
		/// <summary>
		/// The clipboard control is required, while the service input data is marked Optional, so a
		/// caller may leave it out. Both are passed as COM interface pointers, so any object given
		/// must implement the named interface.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
		void init([In][MarshalAs(UnmanagedType.Interface)] ITSCutCopyPasteControl clipboardControl, [In, Optional][MarshalAs(UnmanagedType.Interface)] ITSServiceInputData serviceInputData);
	}

	/// <summary>
	/// Each print setting except the margins is its own property, so configuring the helper takes
	/// one COM call per setting. getMargins and setMargins move all four margins in one call.
	/// </summary>
	[ComImport]
	[Guid("858EB5B3-B535-4A77-B2E8-0CA859FC2FFC"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSEPrintHelper : ITSObject
	{
		/// <summary>
		/// Uses the same DispId as ID on the paste tool, so a late-bound request for ID maps to the
		/// same dispatch id on both interfaces.
		/// </summary>
		[DispId(1610743808)] int ID{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610743808)] get;}
		/// <summary>
		/// Spacing, width and length settings are doubles, while the margins are ints. No units are
		/// stated here, so values reach the native object as given.
		/// </summary>
		[DispId(1610809344)] double borderCaptionSpacing{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)][param: In] set;}
		[DispId(1610809346)] int borderColor{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809346)][param: In] set;}
		[DispId(1610809348)] double borderPageNumberSpacing{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809348)][param: In] set;}
		[DispId(1610809350)] double borderWidth{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809350)][param: In] set;}
		[DispId(1610809352)] string caption{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)][return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809352)][param: In][param: MarshalAs(UnmanagedType.BStr)] set;}
		[DispId(1610809354)] int captionColor{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809354)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809354)][param: In] set;}
		/// <summary>
		/// Takes an OLE StdFont interface pointer, so callers supply a stdole font object rather
		/// than a System.Drawing font.
		/// </summary>
		[DispId(1610809356)] stdole.StdFont captionFont{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809356)][param: In][param: MarshalAs(UnmanagedType.Interface)] set;}
		/// <summary>
		/// Crosses as the enum's underlying int, so TOPRIGHT arrives as 2 and BOTTOMCENTER as 4. C#
		/// does not range-check enums, so a cast int outside 0 to 5 would still be sent.
		/// </summary>
		[DispId(1610809358)] ITSEPrintCaptionPosition captionPosition{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809358)][param: In] set;}
		[DispId(1610809360)] int cropMarkColor{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809360)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809360)][param: In] set;}
		[DispId(1610809362)] double cropMarkLength{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809362)][param: In] set;}
		[DispId(1610809364)] double cropMarkWidth{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809364)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809364)][param: In] set;}
		/// <summary>
		/// Returns the margins through refs in the order left, top, right, bottom. Because these
		/// are in/out refs rather than out, C# requires each variable to be assigned before the
		/// call, for example to 0, and the returned values then replace those inputs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809366)]
		void getMargins([In, Out] ref int leftMargin, [In, Out] ref int topMargin, [In, Out] ref int rightMargin, [In, Out] ref int bottomMargin);
		[DispId(1610809367)] int numberOfPageColumns{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809367)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809367)][param: In] set;}
		[DispId(1610809369)] int numberOfPageRows{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809369)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809369)][param: In] set;}
		[DispId(1610809371)] int pageNumberColor{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809371)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809371)][param: In] set;}
		[DispId(1610809373)] stdole.StdFont pageNumberFont{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809373)][return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809373)][param: In][param: MarshalAs(UnmanagedType.Interface)] set;}
		[DispId(1610809375)] bool printBackground{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809375)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809375)][param: In] set;}
		[DispId(1610809377)] bool printBorder{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809377)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809377)][param: In] set;}
		[DispId(1610809379)] bool printCaption{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809379)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809379)][param: In] set;}
		[DispId(1610809381)] bool printConnectors{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809381)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809381)][param: In] set;}
		[DispId(1610809383)] bool printCropMarks{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809383)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809383)][param: In] set;}
		[DispId(1610809385)] bool printCurrentWindow{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809385)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809385)][param: In] set;}
		/// <summary>
		/// The caller gives no area here, whereas printLogicalRect receives its area as an ITSRect.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809387)]
		void printGraphBounds();
		[DispId(1610809388)] bool printGrid{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809388)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809388)][param: In] set;}
		/// <summary>
		/// The rectangle is passed as a COM interface pointer, so the caller must build an ITSRect
		/// before the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809390)]
		void printLogicalRect([In][MarshalAs(UnmanagedType.Interface)] ITSRect logicalPrintRect);
		[DispId(1610809391)] bool printPageNumbers{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809391)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809391)][param: In] set;}
		[DispId(1610809393)] bool printSelected{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809393)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809393)][param: In] set;}
		/// <summary>
		/// Stored as an int, with PAGES 0, ACTUALSIZE 1 and CURRENTZOOM 2, so
		/// default(ITSEPrintScaleBy) is ITSE_SCALE_BY_PAGES.
		/// </summary>
		[DispId(1610809395)] ITSEPrintScaleBy scaleBy{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809395)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809395)][param: In] set;}
		/// <summary>
		/// Takes the margins by value in the order getMargins returns them: left, top, right,
		/// bottom. Four values read with getMargins can therefore be written back unchanged in the
		/// same positions.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809397)]
		void setMargins([In] int leftMargin, [In] int topMargin, [In] int rightMargin, [In] int bottomMargin);
	}

	[ComImport]
	[Guid("56032EDA-7B82-4873-A19B-DD7475BFBCF2"), TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSERandomLayoutCmd : ITSECommand
	{
		/// <summary>
		/// The graph manager is the only argument and is passed as a COM interface pointer. This
		/// declaration fixes no order between this call and setting fitInWindowAfterLayout.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809344)]
		void init([In][MarshalAs(UnmanagedType.Interface)] ITSEGraphManager graphManager);
		[DispId(1610809345)] bool fitInWindowAfterLayout{[MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)] get; [MethodImpl(MethodImplOptions.InternalCall), DispId(1610809345)][param: In] set;}
	}
}
