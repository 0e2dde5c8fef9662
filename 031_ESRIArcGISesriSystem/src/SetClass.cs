/*
 * Wraps a COM set of objects that are passed as IUnknown. It supports adding, removing, clearing,
 * membership tests and a count, and it steps through its members with a cursor moved by Next and
 * restarted by Reset. All of this runs in the COM object through extern InternalCall members.
 */
using System;
using System.Collections.Generic;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;


namespace ESRI.ArcGIS.esriSystem
{
	[TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None), ComImport, Guid("33848E03-983B-11D1-8463-0000F875B9C6")]
	public class SetClass : Set, ISet
	{
		/// <summary>
		/// IUnknown marshaling lets any COM-visible object be stored.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Add([In] [MarshalAs(UnmanagedType.IUnknown)] object unk);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Remove([In] [MarshalAs(UnmanagedType.IUnknown)] object unk);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void RemoveAll();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern bool Find([In] [MarshalAs(UnmanagedType.IUnknown)] object unk);

		/// <summary>
		/// Reset restarts the cursor that Next moves forward.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.IUnknown)]
		public virtual extern object Next();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Reset();

		public virtual extern int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
	}
}
