/*
 * Declares the managed face of a COM JSON writer: constructing this class creates the native
 * object named by its class GUID, and every member is an extern stub that the runtime turns into a
 * call on that object, so no writer logic or state lives in managed code. Arguments are converted
 * on the way in (strings to BSTR, object to VARIANT, bool to VARIANT_BOOL, DateTime to OLE DATE)
 * and output comes back through GetStringBuffer, GetString or Stream. The same operations repeat
 * as public members and as explicit IJSONWriter2, IJSONWriter3 and IJSONWriter4 implementations,
 * all reaching one COM object. A failing HRESULT surfaces as a managed exception.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with FCanCreate lets new JSONWriterClass() ask COM to create the object registered
    /// under this GUID, so the class declares no constructor, fields or bodies of its own.
    /// ClassInterfaceType.None stops the runtime from generating an extra class interface, so COM
    /// clients see only the listed interfaces. Without a registration for the GUID, construction
    /// throws instead of returning a half-built object.
    /// </summary>
    [ComImport, ClassInterface(ClassInterfaceType.None), Guid("BEC303DC-37AE-4EB3-92F5-397E5B6E7509"), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class JSONWriterClass : JSONWriter, IJSONWriter, IJSONWriter2, IJSONWriter3, IJSONWriter4, ISupportErrorInfo
    {
        /// <summary>
        /// The IStream argument crosses as a COM interface pointer; a runtime wrapper passes
        /// through as the native pointer it holds, while a plain managed object is exposed through
        /// a COM-callable wrapper. Passing null sends a null pointer, and the managed side does not
        /// check it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);
        /// <summary>
        /// Takes no destination and returns nothing, so whatever it sets up is held inside the COM
        /// object; GetStringBuffer and GetString are the members here that hand text or bytes back.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteToString();
        /// <summary>
        /// The returned SAFEARRAY is copied by the marshaller into a new managed byte array on each
        /// call, so editing that array changes nothing inside the writer, and two calls give two
        /// distinct arrays.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern byte[] GetStringBuffer();
        /// <summary>
        /// The getter returns an interface pointer wrapped in a runtime wrapper; asking twice for
        /// the same COM object yields the same managed wrapper instance, so reference comparison
        /// between results is meaningful.
        /// </summary>
        public virtual extern IStream Stream { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// The bool crosses as a VARIANT_BOOL, true becoming -1 and false 0, which is the default
        /// conversion for COM interop signatures like this one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetFormatted(bool Value);
        /// <summary>
        /// The int goes across unchanged as a signed 32-bit value; nothing on the managed side
        /// checks its range, so a negative or very large indent reaches the COM object as given.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void SetIndent(int Value);
        /// <summary>
        /// A null Name marshals as a null BSTR and an empty string as a zero-length BSTR, so the
        /// COM object can tell the two apart; the managed stub does not collapse them.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void StartObject([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// The wrapper keeps no count of open objects, so pairing each EndObject with an earlier
        /// StartObject is left to the caller and to whatever the COM object checks and reports
        /// through its HRESULT.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EndObject();
        /// <summary>
        /// Same Name marshalling as StartObject: null and empty strings stay distinct when they
        /// reach the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void StartArray([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// As with EndObject, nothing here tracks nesting; an unmatched call is only caught if the
        /// COM object rejects it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void EndArray();
        /// <summary>
        /// The object is packed into a VARIANT by the standard rules: an int becomes VT_I4, a
        /// string VT_BSTR, a double VT_R8, null VT_EMPTY and DBNull.Value VT_NULL, so null and
        /// DBNull arrive as different variant types.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteVariant([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// Both strings cross as separate BSTRs, Name first; a null Value reaches the COM object as
        /// a null BSTR rather than an empty string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteString([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteBoolean([In, MarshalAs(UnmanagedType.BStr)] string Name, bool Value);
        /// <summary>
        /// byte is unsigned, 0 to 255; a caller holding an int must cast, and (byte)300 wraps to 44
        /// before the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteByte([In, MarshalAs(UnmanagedType.BStr)] string Name, byte Value);
        /// <summary>
        /// short holds -32768 to 32767; narrowing happens in the caller, so (short)40000 wraps to
        /// -25536 (40000 - 65536) and that value is what gets written.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteShort([In, MarshalAs(UnmanagedType.BStr)] string Name, short Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteInteger([In, MarshalAs(UnmanagedType.BStr)] string Name, int Value);
        /// <summary>
        /// A double narrowed to float for this call loses precision before crossing, so 0.1 arrives
        /// as about 0.100000001490116; WriteDouble keeps the full value.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteFloat([In, MarshalAs(UnmanagedType.BStr)] string Name, float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteDouble([In, MarshalAs(UnmanagedType.BStr)] string Name, double Value);
        /// <summary>
        /// DateTime crosses as an OLE DATE, a double counting whole days from the OLE epoch plus a
        /// fraction for the time, so 6 p.m. adds 0.75; DateTime.Kind is not carried, so a local and
        /// a UTC value with equal ticks arrive identical. asString crosses as a VARIANT_BOOL.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteDate([In, MarshalAs(UnmanagedType.BStr)] string Name, DateTime Value, bool asString);
        /// <summary>
        /// The byte array goes across as a SAFEARRAY passed by reference; [In] stops the marshaller
        /// from copying anything back, so the caller's variable still points to the same array
        /// after the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteBinary([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] ref byte[] Value);
        /// <summary>
        /// Only a Name is passed; a null Name arrives as a null BSTR like elsewhere in this class.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteNull([In, MarshalAs(UnmanagedType.BStr)] string Name);
        /// <summary>
        /// Each Val member mirrors a named member with the Name argument removed and marshals its
        /// value the same way, here a VARIANT built by the rules noted on WriteVariant.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteVariantVal([In, MarshalAs(UnmanagedType.Struct)] object Value);
        /// <summary>
        /// A null Value arrives as a null BSTR, distinct from an empty one.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteStringVal([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteBooleanVal(bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteByteVal(byte Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteShortVal(short Value);
        /// <summary>
        /// The int crosses unchanged as a signed 32-bit value, with no range check on the managed
        /// side.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteIntegerVal(int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteFloatVal(float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteDoubleVal(double Value);
        /// <summary>
        /// Same DATE conversion and VARIANT_BOOL flag as WriteDate, minus the Name.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteDateVal(DateTime Value, bool asString);
        /// <summary>
        /// Same by-reference SAFEARRAY passing as WriteBinary; [In] again means no copy back into
        /// the caller's variable.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteBinaryVal([In] ref byte[] Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteNullVal();
        /// <summary>
        /// Explicit IJSONWriter2 members are reachable only through a reference typed as
        /// IJSONWriter2; the runtime then calls that interface on the same COM object this wrapper
        /// holds, with marshalling identical to the public twins.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteToString();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern byte[] IJSONWriter2.GetStringBuffer();
        /// <summary>
        /// Explicit implementations of Stream serve IJSONWriter2, IJSONWriter3 and IJSONWriter4;
        /// the public Stream above serves IJSONWriter.
        /// </summary>
        extern IStream IJSONWriter2.Stream { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        /// <summary>
        /// Formatting and indent set through this view reach the same COM object as the public
        /// SetFormatted and SetIndent.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.SetFormatted(bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.SetIndent(int Value);
        /// <summary>
        /// Nesting calls through IJSONWriter2 and through the class type go to one COM object, so
        /// they can be mixed within the same output.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.StartObject([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.EndObject();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.StartArray([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.EndArray();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteVariant([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteString([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteBoolean([In, MarshalAs(UnmanagedType.BStr)] string Name, bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteByte([In, MarshalAs(UnmanagedType.BStr)] string Name, byte Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteShort([In, MarshalAs(UnmanagedType.BStr)] string Name, short Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteInteger([In, MarshalAs(UnmanagedType.BStr)] string Name, int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteFloat([In, MarshalAs(UnmanagedType.BStr)] string Name, float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteDouble([In, MarshalAs(UnmanagedType.BStr)] string Name, double Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteDate([In, MarshalAs(UnmanagedType.BStr)] string Name, DateTime Value, bool asString);
        /// <summary>
        /// Same by-reference SAFEARRAY and [In] rule as the public WriteBinary.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteBinary([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] ref byte[] Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteNull([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteVariantVal([In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteStringVal([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteBooleanVal(bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteByteVal(byte Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteShortVal(short Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteIntegerVal(int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteFloatVal(float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteDoubleVal(double Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteDateVal(DateTime Value, bool asString);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteBinaryVal([In] ref byte[] Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter2.WriteNullVal();
        /// <summary>
        /// A public member also satisfies any listed interface whose matching member is not
        /// implemented explicitly, which is how one Reset can serve several interface views at
        /// once.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void Reset();
        /// <summary>
        /// Shares WriteString's parameter shape and marshalling, both BSTRs with Name first, so any
        /// difference in what is written is decided by the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteRawString([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteRawStringVal([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// precision crosses as a plain signed 32-bit int with no managed-side check; a negative or
        /// very large value reaches the COM object unchanged.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteDoubleValEx(double Value, int precision);
        /// <summary>
        /// Named form of WriteDoubleValEx; the Name, then the double, then precision are passed in
        /// that order.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteDoubleEx([In, MarshalAs(UnmanagedType.BStr)] string Name, double Value, int precision);
        /// <summary>
        /// Explicit IJSONWriter3 members route through that interface on the same COM object and
        /// add Reset, the raw-string writers and the precision writers to the repeated IJSONWriter2
        /// set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteToString();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern byte[] IJSONWriter3.GetStringBuffer();
        extern IStream IJSONWriter3.Stream { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.SetFormatted(bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.SetIndent(int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.StartObject([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.EndObject();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.StartArray([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.EndArray();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteVariant([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteString([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteBoolean([In, MarshalAs(UnmanagedType.BStr)] string Name, bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteByte([In, MarshalAs(UnmanagedType.BStr)] string Name, byte Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteShort([In, MarshalAs(UnmanagedType.BStr)] string Name, short Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteInteger([In, MarshalAs(UnmanagedType.BStr)] string Name, int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteFloat([In, MarshalAs(UnmanagedType.BStr)] string Name, float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteDouble([In, MarshalAs(UnmanagedType.BStr)] string Name, double Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteDate([In, MarshalAs(UnmanagedType.BStr)] string Name, DateTime Value, bool asString);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteBinary([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] ref byte[] Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteNull([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteVariantVal([In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteStringVal([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteBooleanVal(bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteByteVal(byte Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteShortVal(short Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteIntegerVal(int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteFloatVal(float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteDoubleVal(double Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteDateVal(DateTime Value, bool asString);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteBinaryVal([In] ref byte[] Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteNullVal();
        /// <summary>
        /// Needed as an explicit member because the public Reset is already declared; a reference
        /// typed as IJSONWriter3 dispatches here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.Reset();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteRawString([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteRawStringVal([In, MarshalAs(UnmanagedType.BStr)] string Value);
        /// <summary>
        /// Same unchecked int precision as the public WriteDoubleValEx.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteDoubleValEx(double Value, int precision);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter3.WriteDoubleEx([In, MarshalAs(UnmanagedType.BStr)] string Name, double Value, int precision);
        /// <summary>
        /// long carries 64-bit integers exactly, so 9007199254740993 (2^53 + 1) arrives intact,
        /// whereas sending it through WriteDouble first rounds it to 9007199254740992.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteInt64([In, MarshalAs(UnmanagedType.BStr)] string Name, long Value);
        /// <summary>
        /// Unnamed twin of WriteInt64 with the same exact 64-bit passing.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteInt64Val(long Value);
        /// <summary>
        /// ulong keeps values above long.MaxValue, so 18446744073709551615 passes unchanged, while
        /// casting it to long for WriteInt64 would give -1.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteUInt64([In, MarshalAs(UnmanagedType.BStr)] string Name, ulong Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteUInt64Val(ulong Value);
        /// <summary>
        /// Explicit IJSONWriter4 members route through that interface on the same COM object and
        /// include the 64-bit writers beside the repeated earlier set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteTo([In, MarshalAs(UnmanagedType.Interface)] IStream outputStream);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteToString();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern byte[] IJSONWriter4.GetStringBuffer();
        extern IStream IJSONWriter4.Stream { [return: MarshalAs(UnmanagedType.Interface)] [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)] get; }
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.SetFormatted(bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.SetIndent(int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.StartObject([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.EndObject();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.StartArray([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.EndArray();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteVariant([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteString([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteBoolean([In, MarshalAs(UnmanagedType.BStr)] string Name, bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteByte([In, MarshalAs(UnmanagedType.BStr)] string Name, byte Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteShort([In, MarshalAs(UnmanagedType.BStr)] string Name, short Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteInteger([In, MarshalAs(UnmanagedType.BStr)] string Name, int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteFloat([In, MarshalAs(UnmanagedType.BStr)] string Name, float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteDouble([In, MarshalAs(UnmanagedType.BStr)] string Name, double Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteDate([In, MarshalAs(UnmanagedType.BStr)] string Name, DateTime Value, bool asString);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteBinary([In, MarshalAs(UnmanagedType.BStr)] string Name, [In] ref byte[] Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteNull([In, MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteVariantVal([In, MarshalAs(UnmanagedType.Struct)] object Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteStringVal([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteBooleanVal(bool Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteByteVal(byte Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteShortVal(short Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteIntegerVal(int Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteFloatVal(float Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteDoubleVal(double Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteDateVal(DateTime Value, bool asString);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteBinaryVal([In] ref byte[] Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteNullVal();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.Reset();
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteRawString([In, MarshalAs(UnmanagedType.BStr)] string Name, [In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteRawStringVal([In, MarshalAs(UnmanagedType.BStr)] string Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteDoubleValEx(double Value, int precision);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteDoubleEx([In, MarshalAs(UnmanagedType.BStr)] string Name, double Value, int precision);
        /// <summary>
        /// A reference typed as IJSONWriter4 reaches the 64-bit writers here; the public WriteInt64
        /// serves calls on the class type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteInt64([In, MarshalAs(UnmanagedType.BStr)] string Name, long Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteInt64Val(long Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteUInt64([In, MarshalAs(UnmanagedType.BStr)] string Name, ulong Value);
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        extern void IJSONWriter4.WriteUInt64Val(ulong Value);
        /// <summary>
        /// The returned BSTR is copied into a managed string and freed by the marshaller, so the
        /// caller owns nothing to release; a null BSTR comes back as null.
        /// </summary>
        [return: MarshalAs(UnmanagedType.BStr)]
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern string GetString();
        /// <summary>
        /// Only the address of one byte crosses, so a whole buffer is passed as ref buffer[0] with
        /// its byte count in Size; the array is pinned for the call, and nothing on the managed
        /// side compares Size with the array's length, so the count must fit what follows that
        /// element.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void WriteRawUtf8String([In, MarshalAs(UnmanagedType.BStr)] string propname, [In] ref byte utf8String, [In] uint Size);
        /// <summary>
        /// The Guid is passed by reference as a pointer to the interface ID. With no return value,
        /// both success codes, S_OK and S_FALSE, return normally and cannot be told apart here,
        /// while a failing HRESULT throws.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall, MethodCodeType=MethodCodeType.Runtime)]
        public virtual extern void InterfaceSupportsErrorInfo([In] ref Guid riid);
    }
}
