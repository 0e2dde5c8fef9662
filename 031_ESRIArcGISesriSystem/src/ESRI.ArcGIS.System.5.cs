/*
 * Declares the managed side of a COM type library: a creatable wrapper for a native XML writer,
 * fixed-layout structs that mirror native records, and enums whose integer values cross the
 * interop boundary unchanged. The wrapper keeps no managed state. Every writer method is an extern
 * call that the runtime routes to the native object, so arguments go out and results or failures
 * come back through the marshaling attributes alone. Each struct's byte layout depends on its
 * field order and its Pack value, and each enum depends on its exact numbers, so reordering or
 * renumbering members changes what native code receives.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Exposes methods, properties, and events of the XMLWriter coclass to programming tools and other applications.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("105A5345-85F8-4B27-A1D2-5D2262C6D27E")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class XMLWriterClass : XMLWriter, IXMLWriter, IXMLWriter2, ISupportErrorInfo {

        /// <summary>
        /// Because the class is ComImport with FCanCreate, `new XMLWriterClass()` has COM create
        /// the object from the class GUID. Each extern InternalCall member has no managed body; the
        /// runtime forwards it to the matching slot of the native object. WriteTo receives its
        /// target as an IStream interface pointer. A failing HRESULT from the native side surfaces
        /// as an exception, normally a COMException, rather than as a return value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteTo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream outputStream);
        
        /// <summary>
        /// Both strings go out as BSTRs, and the attribute and namespace collections go out as
        /// interface pointers. All of them are marked In, so nothing is copied back. The bool uses
        /// COM's default marshaling, a VARIANT_BOOL, where true travels as -1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteStartTag([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string LocalName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string uri, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLAttributes Attributes, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLNamespaces namespaces, [System.Runtime.InteropServices.In()] bool isEmpty);
        
        /// <summary>
        /// The text is passed as a single BSTR, and a managed null becomes a null BSTR pointer.
        /// WriteCData below passes its argument the same way.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteText([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteCData([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string cdata);
        
        /// <summary>
        /// There are no arguments, so any pairing with an earlier WriteStartTag is tracked inside
        /// the native object, not in this wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteEndTag();
        
        /// <summary>
        /// Like isEmpty in WriteStartTag, the value travels as a VARIANT_BOOL.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteBoolean([System.Runtime.InteropServices.In()] bool Value);
        
        /// <summary>
        /// The typed writers fix the native width by overload: byte is 1 byte, short 2, int 4,
        /// float 4, double 8 and, further down, long 8. A value of 300 needs an explicit cast to
        /// reach WriteByte, and an unchecked (byte)300 sends 44, because 300 − 256 = 44.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteByte([System.Runtime.InteropServices.In()] byte Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteShort([System.Runtime.InteropServices.In()] short Value);
        
        /// <summary>
        /// Values outside int's range need WriteInt64. An unchecked (int)4294967297L arrives here
        /// as 1.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteInteger([System.Runtime.InteropServices.In()] int Value);
        
        /// <summary>
        /// Passing a double here needs a narrowing cast. For example, 0.1 becomes
        /// 0.100000001490116… once stored as float, so use WriteDouble for values already held as
        /// double.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteFloat([System.Runtime.InteropServices.In()] float Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteDouble([System.Runtime.InteropServices.In()] double Value);
        
        /// <summary>
        /// A DateTime marshals as an OLE Automation DATE, the same double day count that
        /// DateTime.ToOADate yields. The DateTimeKind is not carried, so a UTC value and a local
        /// value with equal ticks arrive identical.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteDate([System.Runtime.InteropServices.In()] System.DateTime Value);
        
        /// <summary>
        /// Arrays default to a SAFEARRAY in COM marshaling. The In attribute limits copying to the
        /// call direction, so changes made on the native side do not flow back into the caller's
        /// variable.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteBinary([System.Runtime.InteropServices.In()] ref byte[] Value);
        
        /// <summary>
        /// Struct on an object parameter means a VARIANT, and its type is chosen from the boxed
        /// runtime type. For example, boxing 5 gives a 4-byte integer variant, 5L gives an 8-byte
        /// one, and null gives an empty variant.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteVariant([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value);
        
        /// <summary>
        /// The argument is one BSTR holding the whole fragment, passed the same way as the text
        /// writers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteXML([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string XML);
        
        /// <summary>
        /// These three calls carry no arguments, so their only effect is on the native writer's
        /// output.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteXMLDeclaration();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteNewLine();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteTab();
        
        /// <summary>
        /// The returned BSTR is converted to a managed string and released by the marshaler; a null
        /// BSTR comes back as a null string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string LookupNamespace([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string uri);
        
        /// <summary>
        /// The IXMLWriter2 members repeat the public ones as explicit implementations, with
        /// identical parameter marshaling. A call through an IXMLWriter2 reference goes through
        /// that interface's slot, while a call on a class reference uses the public virtual member.
        /// Any marshaling change must be made to both copies.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteTo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream outputStream);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteStartTag([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string LocalName, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string uri, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLAttributes Attributes, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IXMLNamespaces namespaces, [System.Runtime.InteropServices.In()] bool isEmpty);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteText([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteCData([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string cdata);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteEndTag();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteBoolean([System.Runtime.InteropServices.In()] bool Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteByte([System.Runtime.InteropServices.In()] byte Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteShort([System.Runtime.InteropServices.In()] short Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteInteger([System.Runtime.InteropServices.In()] int Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteFloat([System.Runtime.InteropServices.In()] float Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteDouble([System.Runtime.InteropServices.In()] double Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteDate([System.Runtime.InteropServices.In()] System.DateTime Value);
        
        /// <summary>
        /// This is the same SAFEARRAY, In-only marshaling as the public WriteBinary.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteBinary([System.Runtime.InteropServices.In()] ref byte[] Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteVariant([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteXML([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string XML);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteXMLDeclaration();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteNewLine();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void IXMLWriter2.WriteTab();
        
        /// <summary>
        /// This member is reachable only through a cast, as in
        /// `((IXMLWriter2)writer).LookupNamespace(uri)`.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string IXMLWriter2.LookupNamespace([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string uri);
        
        /// <summary>
        /// WriteInt64 has only a public form. It carries the full 64-bit range, so long.MaxValue,
        /// 9223372036854775807, arrives intact here but not through WriteInteger.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void WriteInt64([System.Runtime.InteropServices.In()] long Value);
        
        /// <summary>
        /// The interface ID goes by reference because the native signature takes a pointer to a
        /// GUID. Since the wrapper returns void, any success code is an ordinary return and only
        /// failure codes raise an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([System.Runtime.InteropServices.In()] ref System.Guid riid);
    }

    /// <summary>
    /// Represents the _FILETIME structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    public struct _FILETIME {
        
        /// <summary>
        /// With sequential layout and Pack=4, the two uints sit at offsets 0 and 4, for 8 bytes in
        /// all. The halves combine as ((ulong)dwHighDateTime &lt;&lt; 32) | dwLowDateTime, so a
        /// high of 1 and a low of 5 give 4294967301.
        /// </summary>
        public uint dwLowDateTime;
        
        public uint dwHighDateTime;
    }

    /// <summary>
    /// Represents the _LARGE_INTEGER structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    public struct _LARGE_INTEGER {
        
        /// <summary>
        /// A single long at offset 0 makes an 8-byte struct that is 8-byte aligned under Pack=8.
        /// </summary>
        public long QuadPart;
    }

    /// <summary>
    /// Represents the _TimeZoneTransitionTime structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=2)]
    public struct _TimeZoneTransitionTime {
        
        /// <summary>
        /// Under Pack=2 the eight shorts lie back to back at offsets 0 through 14, giving 16 bytes
        /// with no padding. Milliseconds sits at offset 14.
        /// </summary>
        public short Year;
        
        public short Month;
        
        public short DayOfWeek;
        
        public short DayOccurrence;
        
        public short Hour;
        
        public short Minute;
        
        public short Second;
        
        public short Milliseconds;
    }

    /// <summary>
    /// Represents the _ULARGE_INTEGER structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    public struct _ULARGE_INTEGER {
        
        /// <summary>
        /// This is the unsigned twin of _LARGE_INTEGER. An unchecked cast of ulong.MaxValue to long
        /// gives -1.
        /// </summary>
        public ulong QuadPart;
    }

    /// <summary>
    /// Represents the _WKSDateTime structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    public struct _WKSDateTime {
        
        /// <summary>
        /// The six shorts fill offsets 0 to 10, then Nanoseconds aligns to offset 12, giving 16
        /// bytes. Year as a short holds at most 32767.
        /// </summary>
        public short Year;
        
        public short Month;
        
        public short Day;
        
        public short Hour;
        
        public short Minute;
        
        public short Second;
        
        /// <summary>
        /// The field is a plain int; nothing in the struct bounds its range.
        /// </summary>
        public int Nanoseconds;
    }

    /// <summary>
    /// Represents the _WKSEnvelope structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    public struct _WKSEnvelope {
        
        /// <summary>
        /// The four doubles sit at offsets 0, 8, 16 and 24, for 32 bytes. Native code reads them as
        /// XMin, YMin, XMax, YMax in that order, so keep the order.
        /// </summary>
        public double XMin;
        
        public double YMin;
        
        public double XMax;
        
        public double YMax;
    }

    /// <summary>
    /// Represents the _WKSEnvelopeZ structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    public struct _WKSEnvelopeZ {
        
        /// <summary>
        /// This struct is 48 bytes, with all three minimums before all three maximums rather than
        /// grouped by axis.
        /// </summary>
        public double XMin;
        
        public double YMin;
        
        public double ZMin;
        
        public double XMax;
        
        public double YMax;
        
        public double ZMax;
    }

    /// <summary>
    /// Represents the _WKSPoint structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    public struct _WKSPoint {
        
        /// <summary>
        /// Two consecutive doubles make a blittable 16-byte struct. An array of points is therefore
        /// one flat block ordered X0, Y0, X1, Y1 and so on.
        /// </summary>
        public double X;
        
        public double Y;
    }

    /// <summary>
    /// Represents the _WKSPointZ structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    public struct _WKSPointZ {
        
        /// <summary>
        /// Each point is 24 bytes, so element n of an array starts at byte 24·n.
        /// </summary>
        public double X;
        
        public double Y;
        
        public double Z;
    }

    /// <summary>
    /// Represents the _WKSTimeDuration structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    public struct _WKSTimeDuration {
        
        /// <summary>
        /// Under Pack=4 the short Positive takes offset 0, two padding bytes follow, and the five
        /// ints start at offset 4, with Nanoseconds at 20, for 24 bytes. Positive is a short, not a
        /// bool, so any 16-bit value passes through unchanged.
        /// </summary>
        public short Positive;
        
        public int Days;
        
        public int Hours;
        
        public int Minutes;
        
        public int Seconds;
        
        public int Nanoseconds;
    }

    /// <summary>
    /// Represents the _esriPointAttributes structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=8)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted)]
    public struct _esriPointAttributes {
        
        /// <summary>
        /// Under Pack=8 the Z value sits at 0, M at 8, pointID at 16 and the sbyte at 20. The size
        /// rounds up from 21 to 24 bytes, and the type is flagged FRestricted in the type library.
        /// </summary>
        public double pointZ;
        
        public double pointM;
        
        public int pointID;
        
        public sbyte awarenessInfo;
    }

    /// <summary>
    /// Represents the _esriPointAttributesEx structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    [System.Runtime.InteropServices.ComConversionLossAttribute()]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FRestricted)]
    public struct _esriPointAttributesEx {
        
        /// <summary>
        /// The two ints occupy offsets 0 and 4, and the pointer starts at 8. That makes the struct
        /// 12 bytes in a 32-bit process and 16 in a 64-bit one.
        /// </summary>
        public int awarenessInfo;
        
        public int arraySize;
        
        /// <summary>
        /// The pointer is a raw IntPtr, so the marshaler neither copies nor frees what it points
        /// to. Reading the data takes explicit calls such as Marshal.Copy. ComConversionLoss marks
        /// that the type-library form did not map fully to managed types.
        /// </summary>
        [System.Runtime.InteropServices.ComConversionLossAttribute()]
        public System.IntPtr attributeArray;
    }

    /// <summary>
    /// Represents the _esriSegmentModifier structure.
    /// </summary>
    [System.Runtime.InteropServices.StructLayoutAttribute(System.Runtime.InteropServices.LayoutKind.Sequential, Pack=4)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FHidden)]
    public struct _esriSegmentModifier {
        
        /// <summary>
        /// FromPoint sits at 0 and SegmentType at 4. SegmentInfo is laid out inline as exactly one
        /// byte at offset 8, padded to a 12-byte struct. Only element 0 of the managed array
        /// crosses the boundary, and the array field makes the struct non-blittable, so it is
        /// copied rather than pinned.
        /// </summary>
        public int FromPoint;
        
        public int SegmentType;
        
        [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.ByValArray, SizeConst=1)]
        public byte[] SegmentInfo;
    }

    /// <summary>
    /// Represents the esriAGSInternetMessageFormat enumeration.
    /// </summary>
    [GuidAttribute("B200E14A-3090-4625-A266-11692FF5FE37")]
    public enum esriAGSInternetMessageFormat {
        
        /// <summary>
        /// Numbering starts at 1, so the default value 0 has no name; an uninitialized field of
        /// this type holds an unnamed value.
        /// </summary>
        esriAGSInternetMessageFormatSoap = 1,
        
        esriAGSInternetMessageFormatBin = 2,
    }

    /// <summary>
    /// Represents the esriAnimations enumeration.
    /// </summary>
    [GuidAttribute("76AB7650-913C-11D1-88E1-00805F1525F4")]
    public enum esriAnimations {
        
        /// <summary>
        /// The implicit values run from 0 to 3, and esriAnimationLast's value of 3 equals the
        /// number of members before it.
        /// </summary>
        esriAnimationDrawing,
        
        esriAnimationPrinting,
        
        esriAnimationOther,
        
        esriAnimationLast,
    }

    /// <summary>
    /// Represents the esriArcGISUri enumeration.
    /// </summary>
    [GuidAttribute("43527C69-4F91-4D52-B534-ED05795EC7C0")]
    public enum esriArcGISUri {
        
        /// <summary>
        /// The implicit values run from 0 to 9, so inserting a member anywhere but the end
        /// renumbers everything after it.
        /// </summary>
        esriArcGISUriBase,
        
        esriArcGISUriSecure,
        
        esriArcGISUriUpdate,
        
        esriArcGISUriPing,
        
        esriArcGISUriSpeed,
        
        esriArcGISBasemapQuery,
        
        esriArcGISGlobeBasemapQuery,
        
        esriArcGISUriForgottenPassword,
        
        esriArcGISUriNewAccount,
        
        esriArcGISSiteName,
    }

    /// <summary>
    /// Represents the esriArcGISVersion enumeration.
    /// </summary>
    [GuidAttribute("73ABEA55-3BC9-47D4-95C1-DEFA1924DE26")]
    public enum esriArcGISVersion {
        
        /// <summary>
        /// The classic members take implicit values from 0 to 11: esriArcGISVersion83 is 0 and
        /// esriArcGISVersion108 is 11.
        /// </summary>
        esriArcGISVersion83,
        
        esriArcGISVersion90,
        
        esriArcGISVersion92,
        
        esriArcGISVersion93,
        
        esriArcGISVersion10,
        
        esriArcGISVersion101,
        
        esriArcGISVersion103,
        
        esriArcGISVersion104,
        
        esriArcGISVersion105,
        
        esriArcGISVersion106,
        
        esriArcGISVersion107,
        
        esriArcGISVersion108,
        
        /// <summary>
        /// The Pro members are explicit: major·100 + minor up to 2_9 = 209 and 3_0 = 300, then 310
        /// and 320. Every Pro value is at least 100, so a numeric comparison ranks each classic
        /// value below each Pro value.
        /// </summary>
        esriArcGISProVersion1_0 = 100,
        
        esriArcGISProVersion1_1 = 101,
        
        esriArcGISProVersion1_2 = 102,
        
        esriArcGISProVersion1_3 = 103,
        
        esriArcGISProVersion1_4 = 104,
        
        esriArcGISProVersion2_0 = 200,
        
        esriArcGISProVersion2_1 = 201,
        
        esriArcGISProVersion2_2 = 202,
        
        esriArcGISProVersion2_3 = 203,
        
        esriArcGISProVersion2_4 = 204,
        
        esriArcGISProVersion2_5 = 205,
        
        esriArcGISProVersion2_6 = 206,
        
        esriArcGISProVersion2_7 = 207,
        
        esriArcGISProVersion2_8 = 208,
        
        esriArcGISProVersion2_9 = 209,
        
        esriArcGISProVersion3_0 = 300,
        
        esriArcGISProVersion3_1 = 310,
        
        esriArcGISProVersion3_2 = 320,
        
        /// <summary>
        /// The three aliases reuse values: Current and CurrentStylx are both 320, and
        /// CurrentClassic is 11. ToString on 320 may give any of the names that share it, so
        /// compare values, not names.
        /// </summary>
        esriArcGISVersionCurrent = esriArcGISProVersion3_2,
        
        esriArcGISVersionCurrentClassic = esriArcGISVersion108,
        
        esriArcGISVersionCurrentStylx = esriArcGISProVersion3_2,
    }

    /// <summary>
    /// Represents the esriAreaUnits enumeration.
    /// </summary>
    [GuidAttribute("40092EB3-F1B9-438A-894E-BDF488E8218E")]
    public enum esriAreaUnits {
        
        /// <summary>
        /// The members take implicit values from 0 to 18, with esriUnknownAreaUnits as the default
        /// 0.
        /// </summary>
        esriUnknownAreaUnits,
        
        esriSquareInches,
        
        esriSquareFeet,
        
        esriSquareYards,
        
        esriAcres,
        
        esriSquareMiles,
        
        esriSquareMillimeters,
        
        esriSquareCentimeters,
        
        esriSquareDecimeters,
        
        esriSquareMeters,
        
        esriAres,
        
        esriHectares,
        
        esriSquareKilometers,
        
        esriSquareInchesUS,
        
        esriSquareFeetUS,
        
        esriSquareYardsUS,
        
        esriAcresUS,
        
        esriSquareMilesUS,
        
        /// <summary>
        /// esriAreaUnitsLast is 18, the count of members before it.
        /// </summary>
        esriAreaUnitsLast,
    }

    /// <summary>
    /// Represents the esriByteSwapDataType enumeration.
    /// </summary>
    [GuidAttribute("667051C0-552F-4903-8D1A-9FF8AF5A5460")]
    public enum esriByteSwapDataType {
        
        /// <summary>
        /// The implicit values run from 0 to 14, in declaration order.
        /// </summary>
        esriBSDTchar,
        
        esriBSDTbool,
        
        esriBSDTunsignedint,
        
        esriBSDTBYTE,
        
        esriBSDTBOOLU,
        
        esriBSDTUSHORT,
        
        esriBSDTSHORT,
        
        esriBSDTULONG,
        
        esriBSDTLONG,
        
        esriBSDTULONGLONG,
        
        esriBSDTLONGLONG,
        
        esriBSDTFLOAT,
        
        esriBSDTDOUBLE,
        
        esriBSDTGUID,
        
        esriBSDTWCHAR,
    }

    /// <summary>
    /// Represents the esriCalendarEnum enumeration.
    /// </summary>
    [GuidAttribute("B81DACD9-2E63-47D7-828D-65D4C7286971")]
    public enum esriCalendarEnum {
        
        /// <summary>
        /// The implicit values run from 0 to 23; esriCalendarUnknown is 0 and esriCalendarUmAlQura
        /// is 23.
        /// </summary>
        esriCalendarUnknown,
        
        esriCalendarGregorian,
        
        esriCalendarGregorianUS,
        
        esriCalendarJapan,
        
        esriCalendarTaiwan,
        
        esriCalendarKorea,
        
        esriCalendarHijri,
        
        esriCalendarThai,
        
        esriCalendarHebrew,
        
        esriCalendarGregorianMEFrench,
        
        esriCalendarGregorianArabic,
        
        esriCalendarGregorianXLITEnglish,
        
        esriCalendarGregorianXLITFrench,
        
        esriCalendarJulian,
        
        esriCalendarJapaneseLuniSolar,
        
        esriCalendarChineseLuniSolar,
        
        esriCalendarSake,
        
        esriCalendarLunarEtoChn,
        
        esriCalendarLunarEtoKor,
        
        esriCalendarLunarEtoRokuyou,
        
        esriCalendarKoreanLuniSolar,
        
        esriCalendarTaiwanLuniSolar,
        
        esriCalendarPersian,
        
        esriCalendarUmAlQura,
    }

    /// <summary>
    /// Represents the esriCaseAppearance enumeration.
    /// </summary>
    [GuidAttribute("677638C3-24CD-4322-A0EA-33CBD62F04C6")]
    public enum esriCaseAppearance {
        
        /// <summary>
        /// The implicit values are 0, 1 and 2.
        /// </summary>
        esriCaseAppearanceUnchanged,
        
        esriCaseAppearanceUpper,
        
        esriCaseAppearanceLower,
        
        /// <summary>
        /// esriLowerCase is an alias with value 2, equal to esriCaseAppearanceLower.
        /// </summary>
        esriLowerCase = esriCaseAppearanceLower,
    }

    /// <summary>
    /// Represents the esriCmdBarType enumeration.
    /// </summary>
    [GuidAttribute("692C6C6D-2D54-11D2-94C8-080009EEBECB")]
    public enum esriCmdBarType {
        
        /// <summary>
        /// The implicit values are 0, 1 and 2.
        /// </summary>
        esriCmdBarTypeToolbar,
        
        esriCmdBarTypeMenu,
        
        esriCmdBarTypeShortcutMenu,
    }

    /// <summary>
    /// Represents the esriCommandStyles enumeration.
    /// </summary>
    [GuidAttribute("08D29167-B860-11D1-947B-080009EEBECB")]
    public enum esriCommandStyles {
        
        /// <summary>
        /// The explicit values 0, 1, 2 and 4 leave 3 unnamed. The enum has no Flags attribute, so a
        /// combination such as IconOnly | MenuBar = 5 prints as "5".
        /// </summary>
        esriCommandStyleTextOnly = 0,
        
        esriCommandStyleIconOnly = 1,
        
        esriCommandStyleIconAndText = 2,
        
        esriCommandStyleMenuBar = 4,
    }

    /// <summary>
    /// Represents the esriCoreErrorReturnCodes enumeration.
    /// </summary>
    [GuidAttribute("50C31AC7-EF38-4FD4-ACA6-6DB36EC1B9BB")]
    public enum esriCoreErrorReturnCodes {
        
        /// <summary>
        /// The values are consecutive negative ints, from 0x80040101 to 0x80040105 in hex, which is
        /// the shape of COM failure HRESULTs. Match them with `ex.HResult ==
        /// (int)esriCoreErrorReturnCodes.E_NOTLICENSED`.
        /// </summary>
        E_NOTLICENSED = -2147221247,
        
        E_NO_PRODUCT_LICENSE = -2147221246,
        
        E_NO_EXTENSION_LICENSE = -2147221245,
        
        E_REQUIRES_SERVER_STANDARD_EDITION = -2147221244,
        
        E_REQUIRES_SERVER_ADVANCED_EDITION = -2147221243,
    }

    /// <summary>
    /// Represents the esriDirectionFormatEnum enumeration.
    /// </summary>
    [GuidAttribute("361541FC-CC89-43F1-BA19-F2C652B38C04")]
    public enum esriDirectionFormatEnum {
        
        /// <summary>
        /// The implicit values are 0 and 1.
        /// </summary>
        esriDFDegreesMinutesSeconds,
        
        esriDFQuadrantBearing,
    }

    /// <summary>
    /// Represents the esriDirectionType enumeration.
    /// </summary>
    [GuidAttribute("97581537-B22B-4815-AC26-E3823575AB17")]
    public enum esriDirectionType {
        
        /// <summary>
        /// Numbering starts at 1, so the default 0 names no direction type.
        /// </summary>
        esriDTNorthAzimuth = 1,
        
        esriDTSouthAzimuth = 2,
        
        esriDTPolar = 3,
        
        esriDTQuadrantBearing = 4,
    }

    /// <summary>
    /// Represents the esriDirectionUnits enumeration.
    /// </summary>
    [GuidAttribute("3FF1C5DA-BD2A-4F86-A29E-A89089A81BF1")]
    public enum esriDirectionUnits {
        
        /// <summary>
        /// The values 9101, 2, 3, 9105 and 9106 are not contiguous, so looping by increment or
        /// casting an arbitrary int yields unnamed values. For example, (esriDirectionUnits)4 fails
        /// Enum.IsDefined.
        /// </summary>
        esriDURadians = 9101,
        
        esriDUDecimalDegrees = 2,
        
        esriDUDegreesMinutesSeconds = 3,
        
        esriDUGradians = 9105,
        
        esriDUGons = 9106,
    }

    /// <summary>
    /// Represents the esriDrawOp enumeration.
    /// </summary>
    [GuidAttribute("F0A4B2A6-8871-11D1-B97F-080009EE4E51")]
    public enum esriDrawOp {
        
        /// <summary>
        /// The implicit values run from 0 to 16, with esriDrawPolyPolyline as the default 0.
        /// </summary>
        esriDrawPolyPolyline,
        
        esriDrawPolyPolygon,
        
        esriDrawPolyline,
        
        esriDrawPolygon,
        
        esriDrawBeginPath,
        
        esriDrawEndPath,
        
        esriDrawArcCW,
        
        esriDrawArcCCW,
        
        esriDrawPolyBezier,
        
        esriDrawRectangle,
        
        esriDrawCircle,
        
        esriDrawMoveTo,
        
        esriDrawMultipoint,
        
        esriDrawStop,
        
        esriDrawTrapezoids,
        
        esriDrawPolygonNoBorder,
        
        esriDrawPolyPolygonNoBorder,
    }

    /// <summary>
    /// Represents the esriDrawPhase enumeration.
    /// </summary>
    [GuidAttribute("A092CE35-83D3-11D1-B97E-080009EE4E51")]
    public enum esriDrawPhase {
        
        /// <summary>
        /// The values are powers of two, so phases can be combined with |: Geography | Selection
        /// gives 5, which has no name of its own.
        /// </summary>
        esriDPGeography = 1,
        
        esriDPAnnotation = 2,
        
        esriDPSelection = 4,
    }

    /// <summary>
    /// Represents the esriExtensionState enumeration.
    /// </summary>
    [GuidAttribute("FD7D951C-31CD-4E01-B84C-9BE82E39043C")]
    public enum esriExtensionState {
        /// <summary>
        /// The values are 1, 2 and 4, so 0 is unnamed and is what an uninitialized field of this
        /// type holds.
        /// </summary>
        esriESEnabled = 1,
        esriESDisabled = 2,
        esriESUnavailable = 4,
    }

    /// <summary>
    /// Represents the esriFilePermission enumeration.
    /// </summary>
    [GuidAttribute("B8683586-C207-11D2-9F84-00C04F8ED211")]
    public enum esriFilePermission {
        
        /// <summary>
        /// The values are 1 and 2, so the default 0 is not a named permission.
        /// </summary>
        esriReadOnly = 1,
        
        esriReadWrite = 2,
    }

    /// <summary>
    /// Represents the esriFractionOptionEnum enumeration.
    /// </summary>
    [GuidAttribute("7E4F4712-8E54-11D2-AAD8-000000000000")]
    public enum esriFractionOptionEnum {
        
        /// <summary>
        /// The implicit values are 0 and 1.
        /// </summary>
        esriSpecifyFractionDigits,
        
        esriSpecifyFractionDenominator,
    }

    /// <summary>
    /// Represents the esriHttpMethod enumeration.
    /// </summary>
    [GuidAttribute("8A3A69D2-417B-4857-96A3-6D61C5E7EE17")]
    public enum esriHttpMethod {
        
        /// <summary>
        /// Post is 0 and therefore the default value of this type, not Get.
        /// </summary>
        esriHttpMethodPost,
        
        esriHttpMethodGet,
        
        esriHttpMethodPut,
        
        esriHttpMethodDelete,
        
        esriHttpMethodHead,
        
        esriHttpMethodTrace,
        
        esriHttpMethodOptions,
    }

    /// <summary>
    /// Represents the esriIntegerTimeFormat enumeration.
    /// </summary>
    [GuidAttribute("291E6E6E-07FF-4952-9A1B-A0D33F88094A")]
    public enum esriIntegerTimeFormat {
        
        /// <summary>
        /// The implicit values run from 0 to 5, with esriITFYearOnly last.
        /// </summary>
        esriITFYearThruSecond,
        
        esriITFYearThruMinute,
        
        esriITFYearThruHour,
        
        esriITFYearThruDay,
        
        esriITFYearThruMonth,
        
        esriITFYearOnly,
    }

    /// <summary>
    /// Represents the esriJobMessageType enumeration.
    /// </summary>
    [GuidAttribute("A4EB5FCD-AB08-49A4-B204-83FDF13D23C0")]
    public enum esriJobMessageType {
        
        /// <summary>
        /// The implicit values run from 0 to 7, with esriJobMessageTypeInformative as the default.
        /// </summary>
        esriJobMessageTypeInformative,
        
        esriJobMessageTypeWarning,
        
        esriJobMessageTypeError,
        
        esriJobMessageTypeEmpty,
        
        esriJobMessageTypeAbort,
        
        esriJobMessageTypeProcessStart,
        
        esriJobMessageTypeProcessStop,
        
        esriJobMessageTypeProcessDefinition,
    }

    /// <summary>
    /// Represents the esriJobStatus enumeration.
    /// </summary>
    [GuidAttribute("E0A02DB1-34D2-4438-B1AE-3BB46BA6287F")]
    public enum esriJobStatus {
        /// <summary>
        /// The implicit values run from 0 to 10: New is the default 0, Succeeded is 4 and Failed is
        /// 5.
        /// </summary>
        esriJobNew,
        esriJobSubmitted,
        esriJobWaiting,
        esriJobExecuting,
        esriJobSucceeded,
        esriJobFailed,
        esriJobTimedOut,
        esriJobCancelling,
        esriJobCancelled,
        esriJobDeleting,
        esriJobDeleted,
    }

    /// <summary>
    /// Represents the esriKeyIntercept enumeration.
    /// </summary>
    [GuidAttribute("5A5D7FA7-3D87-4087-A73C-3A6E8EFF2069")]
    public enum esriKeyIntercept {
        
        /// <summary>
        /// None is 0 and the others are single bits, so ArrowKeys | Enter = 9. Test a single key
        /// with `(value &amp; esriKeyIntercept.esriKeyInterceptAlt) != 0`.
        /// </summary>
        esriKeyInterceptNone = 0,
        
        esriKeyInterceptArrowKeys = 1,
        
        esriKeyInterceptAlt = 2,
        
        esriKeyInterceptTab = 4,
        
        esriKeyInterceptEnter = 8,
    }
}
