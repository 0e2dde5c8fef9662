/*
 * Declares the COM dual interface of a marquee-drawing tool that extends ITSETool. It carries the
 * same cursor, magnifier and user-data properties as ITSEDragTool under the same DispIds, plus
 * init, clipCursorInNestedGraph and borderSize. init takes a fixed point and a drag point as four
 * ints, optionally with a coordinate-mode flag and a graph. None of the members has a managed
 * body; the runtime forwards each call to the COM object.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// Declaration order sets the vtable slots and DispIds drive late binding, so both must stay in
	/// step with the type library. Inserting or reordering members shifts every later slot.
	/// </summary>
	[ComImport, Guid("2D02401E-783F-4DBE-9E8B-4A7FE8064396")]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSEDrawMarqueeTool : ITSETool
	{
		/// <summary>
		/// DispIds 1610743808 to 1610743837 repeat those of ITSEDragTool member for member, so a
		/// call by number reaches the same-named property on either tool.
		/// </summary>
		[DispId(1610743808)]
		int ID
		{
			[DispId(1610743808)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		/// <summary>
		/// The file name, cursorAppHandle and cursorID are three separate cursor settings, and the
		/// interface defines no precedence among them.
		/// </summary>
		[DispId(1610743809)]
		string cursorFileName
		{
			[DispId(1610743809)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[DispId(1610743809)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(1610743811)]
		int cursorAppHandle
		{
			[DispId(1610743811)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743811)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// The numbers step by two here because each read-write property uses one DispId for its
		/// getter and setter together and leaves the next number unused.
		/// </summary>
		[DispId(1610743813)]
		int cursorID
		{
			[DispId(1610743813)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743813)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		[DispId(1610743815)]
		bool disableHitTestOnMouseMove
		{
			[DispId(1610743815)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743815)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// This and the other mouseDown properties form a second cursor set, independent of the
		/// first and assigned separately.
		/// </summary>
		[DispId(1610743817)]
		string mouseDownCursorFileName
		{
			[DispId(1610743817)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[DispId(1610743817)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		[DispId(1610743819)]
		int mouseDownCursorAppHandle
		{
			[DispId(1610743819)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743819)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// The flag, level, glass colour and size, and zoomedMagnificationFactor are independent
		/// properties; none is derived from another on this side.
		/// </summary>
		[DispId(1610743821)]
		bool isMagnified
		{
			[DispId(1610743821)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743821)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		[DispId(1610743823)]
		double magnificationLevel
		{
			[DispId(1610743823)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743823)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// Declared as an int, so any colour encoding the COM object reads must be packed by the
		/// caller.
		/// </summary>
		[DispId(1610743825)]
		int magnifyingGlassBorderColor
		{
			[DispId(1610743825)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743825)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// An int with no unit stated in the interface.
		/// </summary>
		[DispId(1610743827)]
		int magnifyingGlassHeight
		{
			[DispId(1610743827)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743827)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		[DispId(1610743829)]
		int magnifyingGlassWidth
		{
			[DispId(1610743829)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743829)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		[DispId(1610743831)]
		int mouseDownCursorID
		{
			[DispId(1610743831)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743831)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// Marshalled as a VARIANT; a value or any COM object can be held here.
		/// </summary>
		[DispId(1610743833)]
		object userObject
		{
			[DispId(1610743833)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[return: MarshalAs(UnmanagedType.Struct)]
			get;
			[DispId(1610743833)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Struct)]
			set;
		}

		/// <summary>
		/// An int slot beside userObject, which holds VARIANTs; this one holds only a number.
		/// </summary>
		[DispId(1610743835)]
		int userData
		{
			[DispId(1610743835)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743835)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		[DispId(1610743837)]
		double zoomedMagnificationFactor
		{
			[DispId(1610743837)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610743837)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// Its DispId opens a second range at 1610809344 (0x60030000), apart from the 0x60020000
		/// block above. Both ranges are fixed by the type library. inLogicalCoordinates gets true
		/// through DefaultParameterValue, so omitting it passes true, and hitGraph is optional as
		/// well.
		/// </summary>
		[DispId(1610809344)]
		[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
		void init([In] int fixedX, [In] int fixedY, [In] int dragX, [In] int dragY, [In][Optional][DefaultParameterValue(true)] bool inLogicalCoordinates, [In][Optional][MarshalAs(UnmanagedType.Interface)] ITSEGraph hitGraph);

		/// <summary>
		/// Uses DispId 1610809345, and borderSize uses 1610809347, keeping the step of two per
		/// read-write property in the second range.
		/// </summary>
		[DispId(1610809345)]
		bool clipCursorInNestedGraph
		{
			[DispId(1610809345)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610809345)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}

		/// <summary>
		/// A plain int with no unit or range stated by the interface.
		/// </summary>
		[DispId(1610809347)]
		int borderSize
		{
			[DispId(1610809347)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
			[DispId(1610809347)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			[param: In]
			set;
		}
	}
}
