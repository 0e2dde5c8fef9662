/*
 * Declares .NET views of COM interfaces for reading, writing, serializing and walking JSON, so
 * managed code can call a native implementation through runtime-callable wrappers. Each interface
 * is bound to its native counterpart by its Guid and laid out as an IUnknown vtable, so calls
 * reach native code by slot position, not by name. IJSONReader2 and IJSONReader3 extend the reader
 * one level at a time. IJSONSerializer takes an IJSONWriter and a property set in InitSerializer,
 * and IJSONTraversal returns an enumerator. Strings cross as BSTRs and untyped values as VARIANTs,
 * as the MarshalAs attributes set.
 */
namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// The interface derives from IUnknown only, so its vtable slots follow the member order below;
	/// reordering, inserting or removing a member shifts every later call onto the wrong native
	/// method.
	/// </summary>
	[ComImport]
	[Guid("48105A80-E0DC-4D69-BB61-3DF74CAFA52C")]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IJSONReader
	{
		
		/// <summary>
		/// Input comes either from a COM stream passed as an interface pointer or as one BSTR
		/// holding the text.
		/// </summary>
		void ReadFrom([In][MarshalAs(UnmanagedType.Interface)] IStream inputStream);
		
		void ReadFromString([In][MarshalAs(UnmanagedType.BStr)] string Text);
		/// <summary>
		/// The DispId serves late-bound callers only; for an IUnknown-based interface the slot
		/// still comes from declaration order.
		/// </summary>
		[DispId(1610678274)]
		
		IStream Stream
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		
		void Read();
		[DispId(1610678276)]
		
		JSONTokenType CurrentTokenType
		{
			get;
		}
		
		bool IsStartOfObject();
		
		bool IsEndOfObject();
		
		bool IsStartOfArray();
		
		bool IsEndOfArray();
		
		bool IsString();
		
		bool IsNumber();
		
		bool IsBoolean();
		
		bool IsNull();
		/// <summary>
		/// The result arrives as a VARIANT converted to object, so callers get a boxed value and
		/// must check its runtime type before casting.
		/// </summary>
		[return: MarshalAs(UnmanagedType.Struct)]
		
		object ReadValue();
		[return: MarshalAs(UnmanagedType.BStr)]
		
		string ReadPropertyName();
		[return: MarshalAs(UnmanagedType.BStr)]
		
		string ReadValueAsString();
		
		/// <summary>
		/// Despite its name this returns a 32-bit int; IJSONReader3 adds ReadValueAsInt64 for
		/// values that need 64 bits.
		/// </summary>
		int ReadValueAsLong();
		[return: MarshalAs(UnmanagedType.R8)]
		
		double ReadValueAsDouble();
		
		bool ReadValueAsBoolean();
		
		/// <summary>
		/// System.DateTime with no MarshalAs crosses COM as an OLE Automation DATE, a double of
		/// days, so the value is limited to what that format can hold.
		/// </summary>
		System.DateTime ReadValueAsDate();
		
		bool FindProperty([In][MarshalAs(UnmanagedType.BStr)] string propname);
		
		int FindProperties([In][MarshalAs(UnmanagedType.Interface)] IStringArray propnames);
		
		void SkipUntilObjectEnds();
		
		void SkipUntilArrayEnds();
	}
}

namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// Every IJSONReader member is declared again with new, in the same order, because .NET does
	/// not lay out a base COM interface's slots for a derived IUnknown interface; the added members
	/// must come after them.
	/// </summary>
	[ComImport]
	[Guid("2C573605-C449-47E3-A483-F441192840FA")]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IJSONReader2 : IJSONReader
	{
		
		new void ReadFrom([In][MarshalAs(UnmanagedType.Interface)] IStream inputStream);
		
		new void ReadFromString([In][MarshalAs(UnmanagedType.BStr)] string Text);
		[DispId(1610678274)]
		
		new IStream Stream
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		
		new void Read();
		[DispId(1610678276)]
		
		new JSONTokenType CurrentTokenType
		{
			get;
		}
		
		new bool IsStartOfObject();
		
		new bool IsEndOfObject();
		
		new bool IsStartOfArray();
		
		new bool IsEndOfArray();
		
		new bool IsString();
		
		new bool IsNumber();
		
		new bool IsBoolean();
		
		new bool IsNull();
		[return: MarshalAs(UnmanagedType.Struct)]
		
		new object ReadValue();
		[return: MarshalAs(UnmanagedType.BStr)]
		
		new string ReadPropertyName();
		[return: MarshalAs(UnmanagedType.BStr)]
		
		new string ReadValueAsString();
		
		new int ReadValueAsLong();
		[return: MarshalAs(UnmanagedType.R8)]
		
		new double ReadValueAsDouble();
		
		new bool ReadValueAsBoolean();
		
		new System.DateTime ReadValueAsDate();
		
		new bool FindProperty([In][MarshalAs(UnmanagedType.BStr)] string propname);
		
		new int FindProperties([In][MarshalAs(UnmanagedType.Interface)] IStringArray propnames);
		
		new void SkipUntilObjectEnds();
		
		new void SkipUntilArrayEnds();
		/// <summary>
		/// The parsed result comes back as a raw IUnknown in object form, so the caller must cast
		/// it to whatever COM interface it expects.
		/// </summary>
		[return: MarshalAs(UnmanagedType.IUnknown)]
		
		object ParseJSONString([In][MarshalAs(UnmanagedType.BStr)] string json);
		
		void SetBookmark([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		void ReturnToBookmark([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		void RemoveBookmark([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		void RemoveAllBookmarks();
		
		/// <summary>
		/// Both parameters are out only, so nothing is passed in; the value arrives as a VARIANT
		/// alongside a separate int named precision.
		/// </summary>
		void ReadValueEx([MarshalAs(UnmanagedType.Struct)][Out] out object pVal, [Out] out int precision);
	}
}

namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// All IJSONReader2 members are repeated with new in their original order so the two 64-bit
	/// readers at the end land in the next vtable slots.
	/// </summary>
	[ComImport]
	[Guid("14DFF1E9-0100-4AB9-9E4C-AA1DFAFD6774")]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IJSONReader3 : IJSONReader2
	{
		
		new void ReadFrom([In][MarshalAs(UnmanagedType.Interface)] IStream inputStream);
		
		new void ReadFromString([In][MarshalAs(UnmanagedType.BStr)] string Text);
		[DispId(1610678274)]
		
		new IStream Stream
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		
		new void Read();
		[DispId(1610678276)]
		new JSONTokenType CurrentTokenType
		{
			get;
		}
		
		new bool IsStartOfObject();
		
		new bool IsEndOfObject();
		
		new bool IsStartOfArray();
		
		new bool IsEndOfArray();
		
		new bool IsString();
		
		new bool IsNumber();
		
		new bool IsBoolean();
		
		new bool IsNull();
		[return: MarshalAs(UnmanagedType.Struct)]
		
		new object ReadValue();
		[return: MarshalAs(UnmanagedType.BStr)]
		
		new string ReadPropertyName();
		[return: MarshalAs(UnmanagedType.BStr)]
		
		new string ReadValueAsString();
		
		new int ReadValueAsLong();
		[return: MarshalAs(UnmanagedType.R8)]
		
		new double ReadValueAsDouble();
		
		new bool ReadValueAsBoolean();
		
		new System.DateTime ReadValueAsDate();
		
		new bool FindProperty([In][MarshalAs(UnmanagedType.BStr)] string propname);
		
		new int FindProperties([In][MarshalAs(UnmanagedType.Interface)] IStringArray propnames);
		
		new void SkipUntilObjectEnds();
		
		new void SkipUntilArrayEnds();
		[return: MarshalAs(UnmanagedType.IUnknown)]
		
		new object ParseJSONString([In][MarshalAs(UnmanagedType.BStr)] string json);
		
		new void SetBookmark([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		new void ReturnToBookmark([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		new void RemoveBookmark([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		new void RemoveAllBookmarks();
		
		new void ReadValueEx([MarshalAs(UnmanagedType.Struct)][Out] out object pVal, [Out] out int precision);
		/// <summary>
		/// I8 and U8 keep the full signed and unsigned 64-bit ranges, which the int from
		/// ReadValueAsLong cannot hold.
		/// </summary>
		[return: MarshalAs(UnmanagedType.I8)]
		
		long ReadValueAsInt64();
		[return: MarshalAs(UnmanagedType.U8)]
		
		ulong ReadValueAsUInt64();
	}
}

namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// The methods below take the slots after those of IExternalSerializer, so their order must
	/// match the native interface.
	/// </summary>
	[ComImport]
	[Guid("AB718CDF-0C06-4D18-9AA4-A6C54B2BC28C")]
[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IJSONSerializer : IExternalSerializer
	{
		
		/// <summary>
		/// The object to write is passed as a plain IUnknown, so any COM object fits the signature,
		/// with options carried in the property set.
		/// </summary>
		void WriteObject([In][MarshalAs(UnmanagedType.IUnknown)] object pUnk, [In][MarshalAs(UnmanagedType.Interface)] IPropertySet pProps);
		[DispId(1610743808)]
		
		IJSONWriter Writer
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		
		/// <summary>
		/// The writer and the property set are passed in together at this call.
		/// </summary>
		void InitSerializer([In][MarshalAs(UnmanagedType.Interface)] IJSONWriter pWriter, [In][MarshalAs(UnmanagedType.Interface)] IPropertySet pProps);
	}
}

namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// The one method returns an enumerator over JSON objects rather than a list, so results are
	/// pulled one at a time.
	/// </summary>
	[ComImport]
	[Guid("4B72718D-FB6B-4439-B3C1-C73FAE6E96C4")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IJSONTraversal
	{
		[return: MarshalAs(UnmanagedType.Interface)]
		
		IEnumJSONObject DepthFirst();
	}
}

namespace ESRI.ArcGIS.esriSystem
{
	using System.Runtime.InteropServices;

	/// <summary>
	/// Each Write method that takes a Name has a Val twin without one, covering variant, string,
	/// boolean, byte, short, integer, float, double, date, binary and null values.
	/// </summary>
	[ComImport]
	[Guid("408CD30C-B7A6-4793-A07C-4181035C66E7")]
	[InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
	[TypeLibType(TypeLibTypeFlags.FOleAutomation)]
	public interface IJSONWriter
	{
		
		/// <summary>
		/// Output goes either to a caller-supplied COM stream or to a string target, and
		/// GetStringBuffer returns bytes as a managed array.
		/// </summary>
		void WriteTo([In][MarshalAs(UnmanagedType.Interface)] IStream outputStream);
		
		void WriteToString();
		
		byte[] GetStringBuffer();
		[DispId(1610678275)]
		
		IStream Stream
		{
			[return: MarshalAs(UnmanagedType.Interface)]
			get;
		}
		
		/// <summary>
		/// Formatting and indent are set by separate calls, one taking a bool and one an int.
		/// </summary>
		void SetFormatted([In] bool Value);
		
		void SetIndent([In] int Value);
		
		void StartObject([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		void EndObject();
		
		void StartArray([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		void EndArray();
		
		void WriteVariant([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.Struct)] object Value);
		
		void WriteString([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.BStr)] string Value);
		
		void WriteBoolean([In][MarshalAs(UnmanagedType.BStr)] string Name, [In] bool Value);
		
		/// <summary>
		/// The U1, I2, R4 and R8 attributes fix the native width of each argument, so byte, short,
		/// float and double each cross as their exact COM type.
		/// </summary>
		void WriteByte([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.U1)] byte Value);
		
		void WriteShort([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.I2)] short Value);
		
		void WriteInteger([In][MarshalAs(UnmanagedType.BStr)] string Name, [In] int Value);
		
		void WriteFloat([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.R4)] float Value);
		
		void WriteDouble([In][MarshalAs(UnmanagedType.BStr)] string Name, [In][MarshalAs(UnmanagedType.R8)] double Value);
		
		/// <summary>
		/// Besides the DATE value, a bool named asString is passed through to the native writer.
		/// </summary>
		void WriteDate([In][MarshalAs(UnmanagedType.BStr)] string Name, [In] System.DateTime Value, [In] bool asString);
		
		/// <summary>
		/// The byte array is passed by reference, so the marshaller copies it in and also back out
		/// after the call.
		/// </summary>
		void WriteBinary([In][MarshalAs(UnmanagedType.BStr)] string Name, [In] ref byte[] Value);
		
		void WriteNull([In][MarshalAs(UnmanagedType.BStr)] string Name);
		
		void WriteVariantVal([In][MarshalAs(UnmanagedType.Struct)] object Value);
		
		void WriteStringVal([In][MarshalAs(UnmanagedType.BStr)] string Value);
		
		void WriteBooleanVal([In] bool Value);
		
		void WriteByteVal([In][MarshalAs(UnmanagedType.U1)] byte Value);
		
		void WriteShortVal([In][MarshalAs(UnmanagedType.I2)] short Value);
		
		void WriteIntegerVal([In] int Value);
		
		void WriteFloatVal([In][MarshalAs(UnmanagedType.R4)] float Value);
		
		void WriteDoubleVal([In][MarshalAs(UnmanagedType.R8)] double Value);
		
		void WriteDateVal([In] System.DateTime Value, [In] bool asString);
		
		/// <summary>
		/// The array is passed by reference here as well, like WriteBinary but with no name.
		/// </summary>
		void WriteBinaryVal([In] ref byte[] Value);
		
		void WriteNullVal();
	}
}
