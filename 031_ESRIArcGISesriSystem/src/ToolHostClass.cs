/*
 * Forwards a native tool-host object that implements the command-host, command and tool interfaces
 * together, so one instance can be passed wherever any of the three is expected. SetCommand takes
 * a command instance as a VARIANT. The ICommand members and read-only properties then reach the
 * native object through InternalCall stubs, as do the ITool mouse, key, context-menu, refresh and
 * deactivate callbacks. No managed state is kept between calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("60598C68-56CA-4A38-A2D4-328CB74DC665")]
	[ClassInterface(ClassInterfaceType.None)]
	public class ToolHostClass : ToolHost, ICommandHost, ICommand, ITool
	{
		/// <summary>
		/// The instance goes by ref as a VARIANT, so it may be any value that marshals to one; [In]
		/// marks it as input only.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetCommand([In][MarshalAs(UnmanagedType.Struct)] ref object commandInstance);
	
		/// <summary>
		/// Hook is marshalled as IDispatch, so the argument must be a COM object that supports late
		/// binding.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnCreate([In][MarshalAs(UnmanagedType.IDispatch)] object Hook);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnClick();
		/// <summary>
		/// Each property has only a getter. String results arrive as BSTRs, which the marshaler
		/// turns into managed strings.
		/// </summary>
		public virtual extern bool Enabled { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		public virtual extern bool Checked { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern string Caption { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern string Tooltip { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern string Message { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
		public virtual extern int HelpContextID { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		/// <summary>
		/// Bitmap is a plain int returned by the native object, not a managed image.
		/// </summary>
		public virtual extern int Bitmap { [MethodImpl(MethodImplOptions.InternalCall)] get; }
		public virtual extern string Category { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; }
	
		/// <summary>
		/// Each mouse callback passes button, shift, X and Y as ints in the same order; OnMouseMove
		/// and OnMouseUp repeat this shape.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnMouseDown([In] int button, [In] int shift, [In] int X, [In] int Y);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnMouseMove([In] int button, [In] int shift, [In] int X, [In] int Y);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnMouseUp([In] int button, [In] int shift, [In] int X, [In] int Y);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnDblClick();
	
		/// <summary>
		/// keyCode and shift are plain ints; OnKeyUp uses the same pair.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnKeyDown([In] int keyCode, [In] int shift);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void OnKeyUp([In] int keyCode, [In] int shift);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool OnContextMenu([In] int X, [In] int Y);
	
		/// <summary>
		/// hdc is a device-context handle carried in a 32-bit int through the OLE_HANDLE alias.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Refresh([In][ComAliasName("ESRI.ArcGIS.esriSystem.OLE_HANDLE")] int hdc);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Deactivate();
	}
}
