/*
 * Wraps a native object that reads and writes single values as VARIANTs. The class also declares
 * IVariantStream and IDocumentVersion.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.esriSystem
{
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[Guid("12DADD0E-4D96-4599-B4BA-F9246A8AD312")]
	[ClassInterface(ClassInterfaceType.None)]
	public class VariantStreamIOClass : VariantStreamIO, IVariantStreamIO, IVariantStream, IDocumentVersion
	{
		/// <summary>
		/// The value returns as object, so the caller must cast it to the type it expects.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.Struct)]
		public virtual extern object Read();
	
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void Write([In][MarshalAs(UnmanagedType.Struct)] object Value);
	}
}
