/*
 * Declares a COM interface that converts between XML text and typed values: each To method parses
 * a BSTR into an integer, boolean, short, byte, float, double, date or byte array, and each From
 * method formats such a value back into a BSTR. ToObject instead returns an object for a namespace
 * URI and type name.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
	[Guid("A9A5DE92-E3C9-4940-B0F4-6D93CDF2602B")]	
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IXMLTypeMapper
	{
		/// <summary>
		/// The result comes back as a raw IUnknown pointer, so callers cast it to the interface
		/// they need.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		object ToObject([In, MarshalAs(UnmanagedType.BStr)] string NamespaceURI, [In, MarshalAs(UnmanagedType.BStr)] string TypeName);
		int ToInteger([In, MarshalAs(UnmanagedType.BStr)] string Text);
		bool ToBoolean([In, MarshalAs(UnmanagedType.BStr)] string Text);
		short ToShort([In, MarshalAs(UnmanagedType.BStr)] string Text);
		byte ToByte([In, MarshalAs(UnmanagedType.BStr)] string Text);
		float ToFloat([In, MarshalAs(UnmanagedType.BStr)] string Text);
		double ToDouble([In, MarshalAs(UnmanagedType.BStr)] string Text);
		/// <summary>
		/// Under default COM marshaling a System.DateTime crosses as an OLE Automation DATE.
		/// </summary>
		System.DateTime ToDate([In, MarshalAs(UnmanagedType.BStr)] string Text);
		byte[] ToBinary([In, MarshalAs(UnmanagedType.BStr)] string Text);
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromInteger([In] int Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromBoolean([In] bool Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromShort([In] short Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromByte([In] byte Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromFloat([In] float Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromDouble([In] double Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromDate([In] System.DateTime Value);
		/// <summary>
		/// The byte array is passed by reference and marshals as a SAFEARRAY by default.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromBinary([In]ref byte[] Value);
	}
}
