/*
 * Wraps a native collection of XML attributes. AddAttribute takes a local name, a namespace URI
 * and a value. DeleteAttribute and FindAttribute take the same name and URI pair without the
 * value. Values and URIs are read back by int index, the same type that FindAttribute returns.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("176EDC78-13AD-474C-9F42-083D86FFBA33")]
	[ClassInterface(ClassInterfaceType.None)]
	public class XMLAttributesClass : XMLAttributes, IXMLAttributes
	{
		/// <summary>
		/// All three strings cross as BSTRs.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddAttribute([In][MarshalAs(UnmanagedType.BStr)] string LocalName, [In][MarshalAs(UnmanagedType.BStr)] string NamespaceURI, [In][MarshalAs(UnmanagedType.BStr)] string Value);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DeleteAttribute([In][MarshalAs(UnmanagedType.BStr)] string LocalName, [In][MarshalAs(UnmanagedType.BStr)] string NamespaceURI);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern int FindAttribute([In][MarshalAs(UnmanagedType.BStr)] string LocalName, [In][MarshalAs(UnmanagedType.BStr)] string NamespaceURI);
	
		/// <summary>
		/// get_NamespaceURI and get_Value are indexed property getters exposed as methods through
		/// SpecialName, so C# callers call them directly with the index.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[SpecialName]
		public virtual extern string get_NamespaceURI([In] int Index);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[SpecialName]
		public virtual extern string get_Value([In] int Index);
	}
}
