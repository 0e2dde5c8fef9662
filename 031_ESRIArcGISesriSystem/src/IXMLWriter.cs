/*
 * Declares a COM interface for emitting XML. WriteTo takes the output IStream, and the other
 * methods write start tags, text, CDATA, typed values, raw XML and whitespace, with WriteEndTag
 * closing an element. LookupNamespace maps a namespace URI to a string.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
	[Guid("5F50E520-1278-4C7A-937C-AE5874548431")]	
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IXMLWriter
	{
		void WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);
		/// <summary>
		/// Attributes and namespaces are passed as COM interface pointers, alongside the local name
		/// and the namespace URI.
		/// </summary>
		void WriteStartTag([In, MarshalAs(UnmanagedType.BStr)] string LocalName, [In, MarshalAs(UnmanagedType.BStr)] string uri, [In, MarshalAs(UnmanagedType.Interface)] IXMLAttributes Attributes, [In, MarshalAs(UnmanagedType.Interface)] IXMLNamespaces namespaces, [In] bool isEmpty);
		void WriteText([In, MarshalAs(UnmanagedType.BStr)] string Text);
        void WriteCData([In, MarshalAs(UnmanagedType.BStr)] string cdata);
        void WriteEndTag();
		void WriteBoolean([In] bool Value);
		void WriteByte([In] byte Value);
		void WriteShort([In] short Value);
		void WriteInteger([In] int Value);
		void WriteFloat([In] float Value);
		void WriteDouble([In] double Value);
		void WriteDate([In] System.DateTime Value);
		void WriteBinary([In]ref byte[] Value);
		/// <summary>
		/// The object is marshaled as a VARIANT, so it must hold an Automation-compatible value.
		/// </summary>
		void WriteVariant([In, MarshalAs(UnmanagedType.Struct)] object Value);
		void WriteXML([In, MarshalAs(UnmanagedType.BStr)] string XML);
		void WriteXMLDeclaration();
		void WriteNewLine();
		void WriteTab();
		[return: MarshalAs(UnmanagedType.BStr)]
		string LookupNamespace([In, MarshalAs(UnmanagedType.BStr)] string uri);
	}
}
