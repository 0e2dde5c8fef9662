/*
 * Extends the 64-bit mapper with unsigned 16- and 32-bit conversions. It repeats every
 * IXMLTypeMapper2 member, including FromInt64 and ToInt64, in the same order, so its vtable lines
 * up with both base interfaces. ToUShort, ToUInteger, FromUShort and FromUInteger are then added
 * after them.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
	[Guid("551C10E7-AE94-4FDF-8D24-4B55F674C8FA")]	
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IXMLTypeMapper3 : IXMLTypeMapper2
	{
		/// <summary>
		/// Redeclared so that the first slot after IUnknown's three matches the slot that the base
		/// interfaces put there.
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
		/// FromInt64 and ToInt64 are redeclared as well; leaving them out would shift the unsigned
		/// methods into their slots.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		new string FromInt64([In] Int64 Value);

		new Int64 ToInt64([In, MarshalAs(UnmanagedType.BStr)] string Text);

		/// <summary>
		/// The unsigned methods follow in this order, ToUShort, ToUInteger, FromUShort,
		/// FromUInteger, and that order is the slot order used when the object is called.
		/// </summary>
		System.UInt16 ToUShort([In, MarshalAs(UnmanagedType.BStr)] string Text);

		System.UInt32 ToUInteger([In, MarshalAs(UnmanagedType.BStr)] string Text);

		[return: MarshalAs(UnmanagedType.BStr)]
		string FromUShort([In] System.UInt16 Value);

		[return: MarshalAs(UnmanagedType.BStr)]
		string FromUInteger([In] System.UInt32 Value);
	}
}
