/*
 * Declares a COM interface, matched by its GUID, for loading an XML document from a string, a file
 * path or a byte array, and saving it back in the same three forms.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
	[Guid("498A5F91-65D1-4A25-AD2B-462E7DF8B358")]	
	[ComImport]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	public interface IXMLStream
	{
		/// <summary>
		/// Strings cross as BSTRs; the declaration order fixes the vtable slots, so methods must
		/// not be reordered.
		/// </summary>
		void LoadFromString([In, MarshalAs(UnmanagedType.BStr)] string XML);
		void LoadFromFile([In, MarshalAs(UnmanagedType.BStr)] string filePath);
		void LoadFromBytes([In]ref byte[] bytes);
		[return: MarshalAs(UnmanagedType.BStr)]
		string SaveToString();
		void SaveToFile([In, MarshalAs(UnmanagedType.BStr)] string filePath);
		byte[] SaveToBytes();
		void Reset();
	}
}
