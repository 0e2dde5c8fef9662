/*
 * Declares a COM interface for writing XML, through which managed code calls into a native writer
 * object: it sets an output stream, emits tags, text, CDATA and typed values, and looks up
 * namespace prefixes. Because the interface is IUnknown-based, the runtime builds its vtable from
 * the declaration order, so the members inherited from IXMLWriter are redeclared here with new.
 * Reordering, removing or inserting any of them would make calls land on the wrong native slot.
 */
namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.CompilerServices;
	using System.Runtime.InteropServices;

	[Guid("034900A2-4DB4-4074-8A7B-3A0885B844A2")]
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IXMLWriter2 : IXMLWriter
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteTo([In][MarshalAs(UnmanagedType.Interface)] IStream outputStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteStartTag([In][MarshalAs(UnmanagedType.BStr)] string LocalName, [In][MarshalAs(UnmanagedType.BStr)] string uri, [In][MarshalAs(UnmanagedType.Interface)] IXMLAttributes Attributes, [In][MarshalAs(UnmanagedType.Interface)] IXMLNamespaces namespaces, [In] bool isEmpty);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteText([In][MarshalAs(UnmanagedType.BStr)] string Text);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteCData([In][MarshalAs(UnmanagedType.BStr)] string cdata);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteEndTag();

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteBoolean([In] bool Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteByte([In] byte Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteShort([In] short Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteInteger([In] int Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteFloat([In] float Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteDouble([In] double Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteDate([In] System.DateTime Value);

		/// <summary>
		/// The array is passed by reference, so under default COM interop rules it is marshalled as
		/// a SAFEARRAY rather than as a raw pointer.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteBinary([In] ref byte[] Value);

		/// <summary>
		/// UnmanagedType.Struct makes the object travel as a VARIANT, so its runtime type decides
		/// which variant type the native side receives.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteVariant([In][MarshalAs(UnmanagedType.Struct)] object Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteXML([In][MarshalAs(UnmanagedType.BStr)] string XML);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteXMLDeclaration();

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteNewLine();

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteTab();

		[MethodImpl(MethodImplOptions.InternalCall)]
		[return: MarshalAs(UnmanagedType.BStr)]
		new string LookupNamespace([In][MarshalAs(UnmanagedType.BStr)] string uri);

		[MethodImpl(MethodImplOptions.InternalCall)]
		new void WriteInt64([In] long Value);
	}
}
