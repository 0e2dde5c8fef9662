/*
 * Declares ITSENodeView, a dual COM interface imported with a fixed IID; its calls are forwarded
 * through the runtime wrapper to the native object. It extends ITSEObjectView with read-only class
 * and owner lookups, colours, a name font, sizing limits, cloning, and a set of views reached
 * either by an int index or by a separate int viewID. StdFont comes from the stdole interop types
 * brought in by this using directive.
 */
using stdole;
namespace ESRI.ArcGIS.JTX.SoldeTro
{
	/// <summary>
	/// Same import pattern as ITSENodeLabel: a changed IID makes casts fail, and the members' order
	/// below fixes their vtable slots.
	/// </summary>
	[System.Runtime.InteropServices.ComImport, System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable), System.Runtime.InteropServices.GuidAttribute("4F7BC55A-AD44-4A59-87BD-95986210C645")]
	public interface ITSENodeView : ITSEObjectView
	{
		/// <summary>
		/// The runtime builds the slot layout from this file's members alone, not from
		/// ITSEObjectView, so this first member must stay first and the rest in order.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610743808)]
		string className
		{
			[System.Runtime.InteropServices.DispId(1610743808), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610743809)]
		bool showDefaultProperties
		{
			[System.Runtime.InteropServices.DispId(1610743809), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610743809), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// The methods in this group take a position index, whereas addView's viewID and the ID
		/// lookups below take a separate int value. Mixing the two up passes the wrong kind of
		/// number.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809344), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool activateView([System.Runtime.InteropServices.In] int index);
		/// <summary>
		/// viewID defaults to 0, and that default is compiled into each call site. The int result
		/// comes back as the native method's retval.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809345), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		int addView([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSENodeView view, [System.Runtime.InteropServices.In] int viewID = 0);
		[System.Runtime.InteropServices.DispId(1610809346)]
		int backgroundColor
		{
			[System.Runtime.InteropServices.DispId(1610809346), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610809346), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// factory is required, while ownerNode carries Optional with no default value, so a C#
		/// caller may leave it out.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809348), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSENodeView clone([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEFactory factory, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSENode ownerNode);
		[System.Runtime.InteropServices.DispId(1610809349), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		bool deleteView([System.Runtime.InteropServices.In] int index);
		[System.Runtime.InteropServices.DispId(1610809350)]
		bool disableInPlaceEditing
		{
			[System.Runtime.InteropServices.DispId(1610809350), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610809350), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		[System.Runtime.InteropServices.DispId(1610809352), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
		ITSENodeView getView([System.Runtime.InteropServices.In] int index);
		/// <summary>
		/// getViewIDFromIndex and getViewIndexFromID each take one int and return one int. Use them
		/// to move between the index-based and viewID-based members.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809353), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		int getViewIDFromIndex([System.Runtime.InteropServices.In] int index);
		[System.Runtime.InteropServices.DispId(1610809354), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		int getViewIndexFromID([System.Runtime.InteropServices.In] int viewID);
		[System.Runtime.InteropServices.DispId(1610809355)]
		int maxWidth
		{
			[System.Runtime.InteropServices.DispId(1610809355), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610809355), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		[System.Runtime.InteropServices.DispId(1610809357)]
		int nameColor
		{
			[System.Runtime.InteropServices.DispId(1610809357), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610809357), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		/// <summary>
		/// Get-only. The font is changed through setNameFont, whose factory argument is Optional
		/// and may be left out.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809359)]
		StdFont nameFont
		{
			[System.Runtime.InteropServices.DispId(1610809359), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610809360)]
		int numberOfViews
		{
			[System.Runtime.InteropServices.DispId(1610809360), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
		}
		[System.Runtime.InteropServices.DispId(1610809361)]
		ITSENode ownerNode
		{
			[System.Runtime.InteropServices.DispId(1610809361), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
			get;
		}
		/// <summary>
		/// Read-write, with getter and setter sharing one DispId. The value crosses the boundary as
		/// an ITSEResizabilityMode.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809362)]
		ITSEResizabilityMode resizability
		{
			[System.Runtime.InteropServices.DispId(1610809362), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
			[System.Runtime.InteropServices.DispId(1610809362), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			[param: System.Runtime.InteropServices.In]
			set;
		}
		[System.Runtime.InteropServices.DispId(1610809364), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		void setNameFont([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] StdFont nameFont, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.Optional, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSEFactory factory);
		/// <summary>
		/// Takes an index and a viewID, both In only, and returns an int retval. As everywhere in
		/// this interface, a failing HRESULT surfaces as an exception rather than as this int.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809365), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
		int setViewID([System.Runtime.InteropServices.In] int index, [System.Runtime.InteropServices.In] int viewID);
		/// <summary>
		/// Get-only, with no setter declared. It is the last slot, so new members added after it
		/// leave every earlier slot unchanged.
		/// </summary>
		[System.Runtime.InteropServices.DispId(1610809366)]
		int viewIndex
		{
			[System.Runtime.InteropServices.DispId(1610809366), System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
			get;
		}
	}
}
