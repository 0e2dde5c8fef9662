/*
 * Declares a creatable COM class whose members have no managed body: `new` creates the COM object
 * named by the Guid attribute, and the runtime routes each call through one of the listed
 * interfaces to that object. Most value writers come in pairs. One method writes a value and hands
 * back an int through an out parameter. The matching Ref method takes an int of that same name, so
 * a caller keeps the number from the first write and passes it to the later Ref call. Arrays and
 * objects are opened by a Start call and closed by an End call, and WriteTo takes an IStream.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;
using ESRI.ArcGIS;

namespace ESRI.ArcGIS.esriSystem
{
     	/// <summary>
     	/// ClassInterfaceType.None means no class interface is generated for COM clients, so the
     	/// object is reached only through the interfaces it lists; FCanCreate marks the class as
     	/// creatable.
     	/// </summary>
     	[ComImport()]
	[Guid("E312A49E-4A72-4766-9E5B-4B3FE8CA2EEC")]
	[TypeLibType(TypeLibTypeFlags.FCanCreate)]
	[ClassInterface(ClassInterfaceType.None)]
	public class AMFWriterClass : AMFWriter, IAMFWriter, ISupportErrorInfo
	{
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteTo([In] [MarshalAs(UnmanagedType.Interface)] IStream outputStream);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Undefined();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Null();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Bool([In] bool Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Int([In] int Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Double([In] double Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3String([In] [MarshalAs(UnmanagedType.BStr)] string Value, [Out] out int string_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3StringRef([In] int string_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3XmlDoc([In] [MarshalAs(UnmanagedType.BStr)] string Value, [Out] out int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3XmlDocRef([In] int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Xml([In] [MarshalAs(UnmanagedType.BStr)] string Value, [Out] out int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3XmlRef([In] int obj_ref);

		/// <summary>
		/// DateTime is marshaled to COM as an OLE Automation DATE by default, and bool arguments
		/// such as asJsonNumber go across as VARIANT_BOOL.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Date([In] DateTime Value, [In] bool asJsonNumber, [Out] out int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3DateRef([In] int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3ByteArray([In] ref byte[] ppArray, [Out] out int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3ByteArrayRef([In] int obj_ref);

		/// <summary>
		/// UnmanagedType.Struct on an object parameter marshals it as a COM VARIANT, so any value
		/// convertible to a VARIANT can be passed.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3Variant([In] [MarshalAs(UnmanagedType.Struct)] object Value, [Out] out int value_ref);

		/// <summary>
		/// WriteAMF3ArrayDenseMarker and EndAMF3Array take no arguments, so the array they apply to
		/// is tracked inside the COM object after this call.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void StartAMF3Array([In] int denseCount, [Out] out int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3ArrayDenseMarker();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EndAMF3Array();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3ArrayRef([In] int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void StartAMF3CustomObject([In] [MarshalAs(UnmanagedType.BStr)] string classname, [Out] out int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void StartAMF3Object([In] int traits_ref, [Out] out int obj_ref);

		/// <summary>
		/// Two numbers come back: traits_ref is the kind of value StartAMF3Object takes, and
		/// obj_ref is the kind WriteAMF3ObjectRef takes.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void StartAMF3ObjectWithTraits([In] [MarshalAs(UnmanagedType.BStr)] string classname, [In] int MemberCount, [In] bool dynamic, [Out] out int traits_ref, [Out] out int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EndAMF3ObjectTraits();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void EndAMF3Object();

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3ObjectRef([In] int obj_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3_UTF8([In] [MarshalAs(UnmanagedType.BStr)] string Value, [Out] out int string_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteAMF3_UTF8Ref([In] int string_ref);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteU8([In] byte b);

		/// <summary>
		/// WriteU16 and WriteU32 take signed types, so larger values need an unchecked cast: 0xFFFF
		/// is passed as (short)-1 with the same 16 bits, and 0xFFFFFFFF as (int)-1.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteU16([In] short b);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteU32([In] int b);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void WriteUTF8([In] [MarshalAs(UnmanagedType.BStr)] string Value);

		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void GetCopy([Out] [MarshalAs(UnmanagedType.Interface)] out IAMFWriter ppOutWriter);

		/// <summary>
		/// Declared void without PreserveSig, so a failing HRESULT surfaces as a COMException; S_OK
		/// and S_FALSE both return normally and cannot be told apart here.
		/// </summary>
		[MethodImpl(MethodImplOptions.InternalCall)]
		public virtual extern void InterfaceSupportsErrorInfo([In] ref Guid riid);
	}
}
