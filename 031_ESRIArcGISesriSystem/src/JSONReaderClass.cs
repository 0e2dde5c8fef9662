/*
 * Declares a managed wrapper for a native COM JSON reader: constructing JSONReaderClass makes the
 * runtime create the COM class with the GUID below, and every member is an extern call forwarded
 * to that native object. The class declares no fields, so the input, the reader's current position
 * and any bookmarks live in the COM object. Every call on one instance reaches that same object,
 * whether it is made on the class or through one of its interfaces. Input is supplied either as an
 * IStream or as a string, and the other members query and read what the native reader holds.
 * JSONTokenType names the token kinds that CurrentTokenType reports.
 */
namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// ComImport together with this GUID is what lets the runtime create the native class through
    /// COM when code calls new JSONReaderClass(). No member sets PreserveSig, so a failing HRESULT
    /// from any call reaches the caller as a COMException rather than as a return code.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("B4578901-05DE-4BDA-AAEB-849EC52102B1")]
    [System.Runtime.InteropServices.ClassInterfaceAttribute(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class JSONReaderClass : JSONReader, IJSONReader, IJSONReader2, ISupportErrorInfo {
        
        /// <summary>
        /// The input arrives as a COM IStream interface pointer. It is marshaled In only, so the
        /// native side receives the stream but cannot hand a replacement back through this
        /// argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReadFrom([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream inputStream);
        
        /// <summary>
        /// The whole JSON text is passed as one string, marshaled as a BSTR. A null .NET string
        /// arrives on the native side as a null BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReadFromString([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text);
        
        /// <summary>
        /// This property has a getter and no setter. The runtime wraps the returned interface
        /// pointer as a managed IStream reference.
        /// </summary>
        public virtual extern IStream Stream {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        /// <summary>
        /// Read takes no arguments and returns nothing. Its effect can only be observed through
        /// later calls on the same instance, such as CurrentTokenType and the Is* checks, which
        /// read state kept in the native object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Read();
        
        /// <summary>
        /// The getter returns the raw enum number from the native side. C# enums accept any int, so
        /// a number that JSONTokenType does not name still converts without an error and simply
        /// matches none of the named members.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.JSONTokenType CurrentTokenType {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Each of the eight Is* checks takes no arguments and returns a plain bool, so its answer
        /// depends only on the native reader's present state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsStartOfObject();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsEndOfObject();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsStartOfArray();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsEndOfArray();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsString();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsNumber();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsBoolean();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsNull();
        
        /// <summary>
        /// The value is marshaled from a VARIANT, so the managed type of the returned object
        /// depends on the variant type the native side fills in. A caller needs type checks or
        /// Convert calls before using it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        public virtual extern object ReadValue();
        
        /// <summary>
        /// The returned BSTR is copied into a .NET string, and the runtime frees the native BSTR
        /// after the copy.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ReadPropertyName();
        
        /// <summary>
        /// This uses the same string marshaling as ReadPropertyName. The typed ReadValueAs* family
        /// lets the caller choose the target type up front instead of unpacking the object that
        /// ReadValue returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string ReadValueAsString();
        
        /// <summary>
        /// The result is a C# int because a COM long is 32 bits, so it spans -2,147,483,648 to
        /// 2,147,483,647. A JSON number such as 3000000000 lies outside that range, whereas
        /// ReadValueAsDouble can carry it exactly.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int ReadValueAsLong();
        
        /// <summary>
        /// A double holds integers exactly only up to 2^53, which is 9,007,199,254,740,992. Larger
        /// JSON integers come back as the nearest representable double.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern double ReadValueAsDouble();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ReadValueAsBoolean();
        
        /// <summary>
        /// A DateTime crosses the COM boundary as an OLE automation DATE, which the runtime
        /// converts to and from a managed DateTime.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern System.DateTime ReadValueAsDate();
        
        /// <summary>
        /// This method takes one name as a BSTR and answers with a bool. FindProperties below takes
        /// several names at once and returns an int instead.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool FindProperty([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string propname);
        
        /// <summary>
        /// The names travel as a single IStringArray interface pointer, not as a managed array, so
        /// the caller has to fill that COM array before the call.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern int FindProperties([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray propnames);
        
        /// <summary>
        /// SkipUntilObjectEnds and SkipUntilArrayEnds take no arguments and return nothing. As with
        /// Read, their effect only shows in later calls on this instance.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SkipUntilObjectEnds();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SkipUntilArrayEnds();
        
        /// <summary>
        /// The explicit IJSONReader2 members from here to SkipUntilArrayEnds repeat the public
        /// signatures one for one. A call made through an IJSONReader2 reference binds to these
        /// members, while a call made on the class binds to the public ones. Each member must keep
        /// the exact signature and marshaling of its IJSONReader2 declaration, because the runtime
        /// calls the native slot with that layout.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IJSONReader2.ReadFrom([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IStream inputStream);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IJSONReader2.ReadFromString([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Text);
        
        /// <summary>
        /// The IJSONReader2 slot; the public Stream above serves IJSONReader.
        /// </summary>
        extern IStream ESRI.ArcGIS.esriSystem.IJSONReader2.Stream {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IJSONReader2.Read();
        
        /// <summary>
        /// Kind of the token the reader is on, as one JSONTokenType value; this lets a caller
        /// switch once instead of calling each Is* check in turn. The IJSONReader2 slot; the public
        /// CurrentTokenType above serves IJSONReader.
        /// </summary>
        extern ESRI.ArcGIS.esriSystem.JSONTokenType ESRI.ArcGIS.esriSystem.IJSONReader2.CurrentTokenType {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsStartOfObject();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsEndOfObject();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsStartOfArray();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsEndOfArray();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsString();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsNumber();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsBoolean();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.IsNull();
        
        /// <summary>
        /// As with the public ReadValue, the result is marshaled from a VARIANT, so its managed
        /// type depends on what the native side fills in.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        extern object ESRI.ArcGIS.esriSystem.IJSONReader2.ReadValue();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string ESRI.ArcGIS.esriSystem.IJSONReader2.ReadPropertyName();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string ESRI.ArcGIS.esriSystem.IJSONReader2.ReadValueAsString();
        
        /// <summary>
        /// As with the public version, the COM long maps to a 32-bit int, so the same range
        /// applies.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int ESRI.ArcGIS.esriSystem.IJSONReader2.ReadValueAsLong();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern double ESRI.ArcGIS.esriSystem.IJSONReader2.ReadValueAsDouble();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.ReadValueAsBoolean();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern System.DateTime ESRI.ArcGIS.esriSystem.IJSONReader2.ReadValueAsDate();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.esriSystem.IJSONReader2.FindProperty([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string propname);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern int ESRI.ArcGIS.esriSystem.IJSONReader2.FindProperties([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStringArray propnames);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IJSONReader2.SkipUntilObjectEnds();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IJSONReader2.SkipUntilArrayEnds();
        
        /// <summary>
        /// This method takes a whole JSON string and returns a result marshaled as IUnknown. The
        /// caller therefore receives a plain COM object reference and must cast it to an interface
        /// before using it; a cast to an interface the object lacks throws InvalidCastException.
        /// Like the bookmark members and ReadValueEx, it has no explicit IJSONReader2 copy, so this
        /// one public member serves any interface that declares it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        public virtual extern object ParseJSONString([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string json);
        
        /// <summary>
        /// The four bookmark members each take a string name, or in RemoveAllBookmarks no name at
        /// all. Whatever they record is held in the native object, because this class keeps no
        /// fields of its own.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetBookmark([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// Only a name is passed. If the native side rejects the name, its failing HRESULT surfaces
        /// here as a COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReturnToBookmark([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoveBookmark([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void RemoveAllBookmarks();
        
        /// <summary>
        /// This method returns two results through out parameters: the value as a VARIANT-marshaled
        /// object, as with ReadValue, plus an int precision. C# treats both as assigned once the
        /// call returns, so callers need not initialize them first.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void ReadValueEx([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] out object pVal, out int precision);
        
        /// <summary>
        /// This member belongs to ISupportErrorInfo, and the caller passes an interface ID by
        /// reference. The COM HRESULT is not exposed as a return value; a failing one arrives as a
        /// COMException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([System.Runtime.InteropServices.In()] ref System.Guid riid);
    }
    
    /// <summary>
    /// These are the token kinds reported by CurrentTokenType. No member has the value 0, so
    /// default(JSONTokenType), or a field left uninitialized, matches no named kind; the undefined
    /// kind is -1.
    /// </summary>
    public enum JSONTokenType {
        
        JSONUndefined = -1,
        
        /// <summary>
        /// Value kinds run from 1 to 4 and structural markers from 5 to 10. Each start marker is
        /// directly followed by its matching end marker, so for example JSONStartOfObject + 1
        /// equals JSONEndOfObject, and JSONStartOfArray + 1 equals JSONEndOfArray.
        /// </summary>
        JSONString = 1,
        
        JSONNumber = 2,
        
        JSONBoolean = 3,
        
        JSONNull = 4,
        
        JSONStartOfObject = 5,
        
        JSONEndOfObject = 6,
        
        JSONStartOfArray = 7,
        
        JSONEndOfArray = 8,
        
        /// <summary>
        /// The last two members are the separator between a property and its value and the
        /// separator between values. In JSON text these are the colon and the comma.
        /// </summary>
        JSONPropertyValueDelimiter = 9,
        
        JSONValueDelimiter = 10,
    }
}
