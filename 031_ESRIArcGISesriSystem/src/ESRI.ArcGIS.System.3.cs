/*
 * Declares managed COM views of a native JSON writer as a chain of IUnknown-based interfaces,
 * where IJSONWriter3 adds four 64-bit integer writers and IJSONWriter4 adds GetString and
 * WriteRawUtf8String. None of them has a managed body, so each call goes through the vtable of the
 * COM object cast to the interface. For a ComImport interface the runtime lays out the vtable only
 * from that interface's own declarations, in declaration order. So each derived interface repeats
 * every inherited member with new, in the same order, before its own additions.
 */
using System;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.esriSystem
{
#pragma warning disable 1591
	
	/// <summary>
	/// Defines a mechanism for handling the creation and serialization of JSON objects.
	/// </summary>
	[Guid("5D543160-39BD-4DE5-8F53-9D9E8F09A426")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[ComImport()]
	public interface IJSONWriter4 : IJSONWriter3
	{
		#region "Members" 
		/// <summary>
		/// The slot order starts here and must match the native layout exactly: moving, inserting
		/// or removing any declaration shifts every later slot, and calls then reach the wrong
		/// native method.
		/// </summary>
		new void WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);

		new void WriteToString();

		new byte[] GetStringBuffer();

		/// <summary>
		/// This DispId is repeated identically on Stream in all three interfaces, keeping the
		/// redeclared getter tied to the same dispatch identifier as the inherited one.
		/// </summary>
		[DispId(1610678275)]
		new IStream Stream { [return: MarshalAs(UnmanagedType.Interface)]get; }

		new void SetFormatted(bool Value);

		new void SetIndent(int Value);

		new void StartObject(string Name);

		new void EndObject();

		new void StartArray(string Name);

		new void EndArray();

		new void WriteVariant(string Name, [MarshalAs(UnmanagedType.Struct)] object Value);

		new void WriteString(string Name, string Value);

		new void WriteBoolean(string Name, bool Value);

		new void WriteByte(string Name, byte Value);

		new void WriteShort(string Name, short Value);

		new void WriteInteger(string Name, int Value);

		new void WriteFloat(string Name, float Value);

		new void WriteDouble(string Name, double Value);

		new void WriteDate(string Name, DateTime Value, bool asString);

		/// <summary>
		/// The array is passed by reference, so the callee receives the array reference itself
		/// instead of a copied-in value.
		/// </summary>
		new void WriteBinary([In] string Name, [In] ref byte[] Value);

		new void WriteNull([In] string Name);

		new void WriteVariantVal([MarshalAs(UnmanagedType.Struct)] object Value);

		new void WriteStringVal(string Value);

		new void WriteBooleanVal(bool Value);

		new void WriteByteVal(byte Value);

		new void WriteShortVal(short Value);

		new void WriteIntegerVal(int Value);

		new void WriteFloatVal(float Value);

		new void WriteDoubleVal(double Value);

		new void WriteDateVal(DateTime Value, bool asString);

		new void WriteBinaryVal([In] ref byte[] Value);

		new void WriteNullVal();

		new void Reset();

		new void WriteRawString(string Name, string Value);

		new void WriteRawStringVal(string Value);

		new void WriteDoubleValEx(double Value, int precision);

		new void WriteDoubleEx(string Name, double Value, int precision);

		/// <summary>
		/// The four 64-bit writers are repeated with new from IJSONWriter3, in the same order, so
		/// IJSONWriter4's own slots line up after them.
		/// </summary>
		new void WriteInt64([MarshalAs(UnmanagedType.BStr)] string Name, long Value);

		new void WriteInt64Val(long Value);

		new void WriteUInt64([MarshalAs(UnmanagedType.BStr)] string Name, ulong Value);

		new void WriteUInt64Val(ulong Value);

		/// <summary>
		/// The result is marshaled from a BSTR into a managed string, unlike GetStringBuffer, which
		/// returns a byte array.
		/// </summary>
		[return: MarshalAs(UnmanagedType.BStr)]
		string GetString();

		/// <summary>
		/// A ref byte parameter is marshaled as a pointer, so callers typically pass the first
		/// element of a byte array; the pointer carries no length, which is why the byte count goes
		/// in the separate Size argument.
		/// </summary>
		void WriteRawUtf8String([In, MarshalAs(UnmanagedType.BStr)] string propname, [In] ref byte utf8String, [In] uint Size);

		#endregion
	}


	/// <summary>
	/// Defines a mechanism for handling the creation and serialization of JSON objects.
	/// </summary>
	[Guid("677FCBB1-C272-4616-B476-2CA3DCE8D292")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[ComImport()]
	public interface IJSONWriter2 : IJSONWriter
	{
		#region "Members" 
		/// <summary>
		/// IJSONWriter2 repeats its base's members in full, without additions of its own, so the
		/// slot order must match IJSONWriter.
		/// </summary>
		new void WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);

		new void WriteToString();

		new byte[] GetStringBuffer();

		[DispId(1610678275)]
		new IStream Stream { [return: MarshalAs(UnmanagedType.Interface)]get; }

		new void SetFormatted(bool Value);

		new void SetIndent(int Value);

		new void StartObject(string Name);

		new void EndObject();

		new void StartArray(string Name);

		new void EndArray();
		
		new void WriteVariant(string Name, [MarshalAs(UnmanagedType.Struct)]object Value);

		new void WriteString(string Name, string Value);

		new void WriteBoolean(string Name, bool Value);

		new void WriteByte(string Name, byte Value);

		new void WriteShort(string Name, short Value);

		new void WriteInteger(string Name, int Value);

		new void WriteFloat(string Name, float Value);

		new void WriteDouble(string Name, double Value);

		new void WriteDate(string Name, DateTime Value, bool asString);

		/// <summary>
		/// The string name is passed by value, and the byte array by reference.
		/// </summary>
		new void WriteBinary([In]string Name, [In]ref byte[] Value);

		new void WriteNull([In]string Name);

		new void WriteVariantVal([MarshalAs(UnmanagedType.Struct)]object Value);

		new void WriteStringVal(string Value);

		new void WriteBooleanVal(bool Value);

		new void WriteByteVal(byte Value);

		new void WriteShortVal(short Value);

		new void WriteIntegerVal(int Value);

		new void WriteFloatVal(float Value);

		new void WriteDoubleVal(double Value);

		new void WriteDateVal(DateTime Value, bool asString);

		new void WriteBinaryVal([In]ref byte[] Value);

		new void WriteNullVal();

		new void Reset();

		new void WriteRawString(string Name, string Value);

		new void WriteRawStringVal(string Value);

		/// <summary>
		/// The Ex variants take an extra precision argument alongside the double, next to the plain
		/// WriteDoubleVal and WriteDouble slots.
		/// </summary>
		new void WriteDoubleValEx(double Value, int precision);

		new void WriteDoubleEx(string Name, double Value, int precision);
		
		#endregion
	}

	/// <summary>
	/// Defines a mechanism for handling the creation and serialization of JSON objects, including 64 bit integers.
	/// </summary>
	[Guid("1A92EB9A-69CB-4F17-B398-51756D5FB4F7")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	[ComImport]
	public interface IJSONWriter3 : IJSONWriter2
	{
		#region "Members" 
		/// <summary>
		/// IJSONWriter3 repeats the whole IJSONWriter2 list in the same order; only the
		/// declarations after WriteDoubleEx add new slots.
		/// </summary>
		new void WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);

		new void WriteToString();

		new byte[] GetStringBuffer();

		[DispId(1610678275)]
		new IStream Stream { [return: MarshalAs(UnmanagedType.Interface)]get; }

		new void SetFormatted(bool Value);

		new void SetIndent(int Value);

		new void StartObject(string Name);

		new void EndObject();

		new void StartArray(string Name);

		new void EndArray();

		new void WriteVariant(string Name, [MarshalAs(UnmanagedType.Struct)] object Value);

		new void WriteString(string Name, string Value);

		new void WriteBoolean(string Name, bool Value);

		new void WriteByte(string Name, byte Value);

		new void WriteShort(string Name, short Value);

		new void WriteInteger(string Name, int Value);

		new void WriteFloat(string Name, float Value);

		new void WriteDouble(string Name, double Value);

		new void WriteDate(string Name, DateTime Value, bool asString);

		new void WriteBinary([In] string Name, [In] ref byte[] Value);

		new void WriteNull([In] string Name);

		new void WriteVariantVal([MarshalAs(UnmanagedType.Struct)] object Value);

		new void WriteStringVal(string Value);

		new void WriteBooleanVal(bool Value);

		new void WriteByteVal(byte Value);

		new void WriteShortVal(short Value);

		new void WriteIntegerVal(int Value);

		new void WriteFloatVal(float Value);

		new void WriteDoubleVal(double Value);

		new void WriteDateVal(DateTime Value, bool asString);

		new void WriteBinaryVal([In] ref byte[] Value);

		new void WriteNullVal();

		new void Reset();

		new void WriteRawString(string Name, string Value);

		new void WriteRawStringVal(string Value);

		new void WriteDoubleValEx(double Value, int precision);

		new void WriteDoubleEx(string Name, double Value, int precision);

		/// <summary>
		/// These four lack new because they appear first in IJSONWriter3, and IJSONWriter4 relies
		/// on them staying in this order.
		/// </summary>
		void WriteInt64([MarshalAs(UnmanagedType.BStr)] string Name, long Value);

		void WriteInt64Val(long Value);

		void WriteUInt64([MarshalAs(UnmanagedType.BStr)] string Name, ulong Value);

		void WriteUInt64Val(ulong Value);
		#endregion
	}


#pragma warning restore 1591
}
