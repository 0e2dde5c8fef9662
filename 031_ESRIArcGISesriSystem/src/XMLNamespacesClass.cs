/*
 * Wraps a native list of XML namespaces. Each is added as a prefix and URI pair, deleted by URI
 * alone, and its URI is read back by int index.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("95547DD2-8871-498B-918B-CF10EAF50F63")]
	[ClassInterface(ClassInterfaceType.None)]
	public class XMLNamespacesClass : XMLNamespaces, IXMLNamespaces
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void AddNamespace([In][MarshalAs(UnmanagedType.BStr)] string Prefix, [In][MarshalAs(UnmanagedType.BStr)] string uri);
	
		/// <summary>
		/// Only the URI is passed, so the prefix plays no part in the call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void DeleteNamespace([In][MarshalAs(UnmanagedType.BStr)] string uri);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		[SpecialName]
		public virtual extern string get_NamespaceURI([In] int Index);
	}
}
