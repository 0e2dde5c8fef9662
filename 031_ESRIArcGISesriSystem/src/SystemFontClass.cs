/*
 * Wraps a COM object that implements the OLE font interfaces stdole.Font and stdole.IFont. It
 * exposes the name, size, style flags, weight and character set. It also gives access to the
 * underlying GDI font handle through hFont and manages that handle's reference count. The same
 * properties are declared twice: once publicly and once as explicit stdole.IFont members. Both
 * sets are extern, so either path reaches the same COM object.
 */
using System;
using System.Reflection;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ESRI.ArcGIS.esriSystem
{
	/// <summary>
	/// DefaultMember("Name") makes Name the default member for late-bound callers.
	/// </summary>
	[ComImport, Guid("F130210C-5478-43DE-8012-1C02DDD97BA1"), ClassInterface(ClassInterfaceType.None), DefaultMember("Name"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
	public class SystemFontClass : SystemFont, stdole.Font, stdole.IFont
	{
		public virtual extern string Name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// Size is marshaled as COM CURRENCY, a fixed-point value with four decimal places. It
		/// appears in managed code as a decimal, so a 10.5-point size is 10.5m.
		/// </summary>
		public virtual extern decimal Size
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Currency)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: MarshalAs(UnmanagedType.Currency)]
			set;
		}

		public virtual extern bool Bold
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}

		public virtual extern bool Italic
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}

		public virtual extern bool Underline
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}

		public virtual extern bool Strikethrough
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}

		/// <summary>
		/// Weight is a short and is passed to COM unchanged.
		/// </summary>
		public virtual extern short Weight
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}

		public virtual extern short Charset
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			set;
		}

		/// <summary>
		/// The explicit IFont setters mark their values [In] and, like the public ones, marshal the
		/// name as a BSTR.
		/// </summary>
		extern string stdole.IFont.Name
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.BStr)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.BStr)]
			set;
		}

		/// <summary>
		/// This is the same CURRENCY marshaling as the public Size property, so a value set here
		/// reads back as a decimal through either path.
		/// </summary>
		extern decimal stdole.IFont.Size
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: MarshalAs(UnmanagedType.Currency)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			[param: MarshalAs(UnmanagedType.Currency)]
			set;
		}

		extern bool stdole.IFont.Bold
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern bool stdole.IFont.Italic
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern bool stdole.IFont.Underline
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern bool stdole.IFont.Strikethrough
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern short stdole.IFont.Weight
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		extern short stdole.IFont.Charset
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			get;
			[MethodImpl(MethodImplOptions.InternalCall)]
			[param: In]
			set;
		}

		/// <summary>
		/// ComAliasName marks the int as an OLE_HANDLE, the raw font handle.
		/// </summary>
		public virtual extern int hFont
		{
			[MethodImpl(MethodImplOptions.InternalCall)]
			[return: ComAliasName("stdole.OLE_HANDLE")]
			get;
		}

		/// <summary>
		/// The copy comes back through the out parameter as a new stdole.IFont reference.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Clone([MarshalAs(UnmanagedType.Interface)] out stdole.IFont ppfont);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void IsEqual([In] [MarshalAs(UnmanagedType.Interface)] stdole.IFont pfontOther);

		/// <summary>
		/// cyLogical and cyHimetric set the ratio between logical units and HIMETRIC units that the
		/// font uses for its height.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void SetRatio([In] int cyLogical, [In] int cyHimetric);

		/// <summary>
		/// AddRefHfont and ReleaseHfont work as a pair: each AddRefHfont on a handle taken from
		/// hFont is matched by a ReleaseHfont on that same handle.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddRefHfont([In] [ComAliasName("stdole.OLE_HANDLE")] int hFont);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void ReleaseHfont([In] [ComAliasName("stdole.OLE_HANDLE")] int hFont);
	}
}
