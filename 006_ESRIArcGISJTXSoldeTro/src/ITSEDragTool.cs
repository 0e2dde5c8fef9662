/*
 * Declares the COM dual interface of a drag tool that extends ITSETool. It exposes cursor settings
 * for the normal and mouse-down states, magnifier settings, and two slots where callers can attach
 * their own data. Every member is a property whose accessors have no managed body. The runtime
 * forwards each access to the COM object, either through the vtable or by DispId.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// For a ComImport dual interface, vtable slots follow declaration order and late-bound calls
	/// match by DispId. Members must therefore not be reordered or renumbered unless the type
	/// library changes to match.
	/// </summary>
	[ComImport, Guid("4F614907-F26A-4F88-B0C0-7F6C58218CB9")]
	[TypeLibType(TypeLibTypeFlags.FDual | TypeLibTypeFlags.FDispatchable)]
	public interface ITSEDragTool : ITSETool
	{
		/// <summary>
		/// This property is read-only and takes one DispId. The numbers after it step by two per
		/// read-write property, so 1610743809 is followed by 1610743811 and so on up to 1610743837.
		/// </summary>
		[DispId(1610743808)]
		int ID
		{
			[DispId(1610743808)]
			[MethodImpl(MethodImplOptions.InternalCall, MethodCodeType = MethodCodeType.Runtime)]
			get;
		}

		/// <summary>
		/// Together with cursorAppHandle and cursorID, this is one of three independent cursor
		/// settings, and the interface states no precedence among them.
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

		/// <summary>
		/// Holds a handle as a plain int, not IntPtr, matching the 32-bit layout of the interface.
		/// </summary>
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

		/// <summary>
		/// A single bool with its own DispId; nothing on the managed side ties it to the cursor
		/// settings.
		/// </summary>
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
		/// This and the other mouseDown properties mirror the three cursor settings above under
		/// separate DispIds, so each set must be assigned on its own.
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
		/// The magnifier state is spread over this flag, magnificationLevel, the glass colour and
		/// size, and zoomedMagnificationFactor. Setting one of them assigns none of the others from
		/// the managed side.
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
		/// Declared as an int rather than a Color, so the caller must supply the colour in whatever
		/// int encoding the COM object reads.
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
		/// Height and width are separate ints, and no unit is given for them here.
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
		/// Marshalled as a VARIANT, so a value or any COM object can be stored; a managed object crosses as its
		/// COM wrapper.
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
		/// A plain 32-bit int, unlike userObject, so it can carry a number but not an object
		/// reference.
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

		/// <summary>
		/// A double like magnificationLevel, but kept as a separate property with its own DispId.
		/// </summary>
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
	}
}
