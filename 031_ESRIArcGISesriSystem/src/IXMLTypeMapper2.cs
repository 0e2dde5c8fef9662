/*
 * Extends the XML text-to-value mapper with 64-bit integer conversion. Every base member is
 * redeclared with new, in the base order, because a ComImport interface's vtable is built only
 * from the members it declares itself. Skipping or reordering any of them would send calls to the
 * wrong slots. FromInt64 and ToInt64 come last, so they take the slots after the inherited ones.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
	[Guid("39FDB45D-2B8E-4E07-A24C-55D722BC4BAC")]	
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IXMLTypeMapper2 : IXMLTypeMapper
	{
		/// <summary>
		/// Redeclared first so that the slot right after IUnknown's three matches the base
		/// interface.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		new object ToObject([In, MarshalAs(UnmanagedType.BStr)] string NamespaceURI, [In, MarshalAs(UnmanagedType.BStr)] string TypeName);

		new int ToInteger([In, MarshalAs(UnmanagedType.BStr)] string Text);
		new bool ToBoolean([In, MarshalAs(UnmanagedType.BStr)] string Text);
		new short ToShort([In, MarshalAs(UnmanagedType.BStr)] string Text);
		new byte ToByte([In, MarshalAs(UnmanagedType.BStr)] string Text);
		new float ToFloat([In, MarshalAs(UnmanagedType.BStr)] string Text);
		new double ToDouble([In, MarshalAs(UnmanagedType.BStr)] string Text);
		new System.DateTime ToDate([In, MarshalAs(UnmanagedType.BStr)] string Text);
		new byte[] ToBinary([In, MarshalAs(UnmanagedType.BStr)] string Text);

		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromInteger([In] int Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromBoolean([In] bool Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromShort([In] short Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromByte([In] byte Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromFloat([In] float Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromDouble([In] double Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromDate([In] System.DateTime Value);
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromBinary([In] ref byte[] Value);

		/// <summary>
		/// New members go only after all the inherited slots; inserting one earlier would shift
		/// every later method.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string FromInt64([In] Int64 Value);

		Int64 ToInt64([In, MarshalAs(UnmanagedType.BStr)] string Text);
	}
}
