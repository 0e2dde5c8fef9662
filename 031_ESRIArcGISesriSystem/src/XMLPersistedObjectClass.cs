/*
 * Wraps a native object that exposes IXMLPersistedObject and also implements IXMLSerialize.
 * Serialize and Deserialize each pass an IXMLSerializeData to the native object.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("C0D4AD6B-ADB3-4B98-8927-1F0EC039BB5E")]
	[ClassInterface(ClassInterfaceType.None)]
	public class XMLPersistedObjectClass : XMLPersistedObject, IXMLPersistedObject, IXMLSerialize
	{
		/// <summary>
		/// data is marshalled as a COM interface pointer, so it must be a COM-visible
		/// IXMLSerializeData implementation.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Serialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Deserialize([In][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
	}
}
