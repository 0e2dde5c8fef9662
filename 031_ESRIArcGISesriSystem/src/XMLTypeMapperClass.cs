/*
 * Exposes a COM-created converter that turns XML text into typed values and typed values back into
 * text, and builds objects from a namespace URI and a type name. No method has a managed body.
 * Each extern InternalCall member is bound by the runtime to the native coclass: arguments are
 * marshaled out, the native code does the work, and the result is marshaled back. The conversions
 * appear up to three times: as public virtual members, and again as explicit implementations for
 * IXMLTypeMapper2 and IXMLTypeMapper3. The managed side keeps no fields, so calls share no state
 * and need no particular order.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using System.Runtime.InteropServices.ComTypes;
    using ESRI.ArcGIS;
    
    
    /// <summary>
    /// ComImport with this Guid makes "new XMLTypeMapperClass()" create the native coclass by that
    /// class id instead of running managed construction. FCanCreate marks the class as creatable,
    /// and ClassInterfaceType.None means no class interface is generated, so callers reach the
    /// object only through the interfaces listed on the declaration.
    /// </summary>
    [Guid("DCB0F748-2D17-40B5-90C2-7D0B39660405")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class XMLTypeMapperClass : XMLTypeMapper, IXMLTypeMapper, IXMLTypeMapper2, IXMLTypeMapper3, ISupportErrorInfo {

        /// <summary>
        /// Creates the object named by the two strings and returns it as IUnknown, so the caller
        /// receives a plain object wrapper and must cast it to the interface it expects; a cast to
        /// an interface the native object does not support fails at the cast, not inside this call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object ToObject([MarshalAs(UnmanagedType.BStr), In()] string NamespaceURI, [MarshalAs(UnmanagedType.BStr), In()] string TypeName);


        /// <summary>
        /// Each To* method hands its text over as a BSTR, and a null string is passed as a null
        /// BSTR. Because PreserveSig is not set, a failing HRESULT from the native parse surfaces
        /// as an exception rather than as a return code.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern int ToInteger([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool ToBoolean([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern short ToShort([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern byte ToByte([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern float ToFloat([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern double ToDouble([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// DateTime crosses the COM boundary as an OLE Automation DATE, which is a double. Only the
        /// range and precision that DATE can hold survive the trip into and out of this method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern DateTime ToDate([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern byte[] ToBinary([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Each From* method returns a BSTR, which the marshaler turns into a managed string and
        /// then frees, so the caller gets an ordinary string with nothing to release.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromInteger([In()] int Value);


        /// <summary>
        /// In a COM interop signature, bool travels as a two-byte VARIANT_BOOL rather than a
        /// four-byte BOOL. The native side therefore sees true and false in that form.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromBoolean([In()] bool Value);

        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromShort([In()] short Value);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromByte([In()] byte Value);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromFloat([In()] float Value);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromDouble([In()] double Value);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromDate([In()] DateTime Value);


        /// <summary>
        /// The array is passed by reference, so the caller must supply a variable, not an
        /// expression. The marshaler writes the native array back into that variable after the
        /// call, so it may refer to a different array object afterwards.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromBinary([In()] ref byte[] Value);

        /// <summary>
        /// The IXMLTypeMapper2 members repeat the public ones as explicit implementations. They are
        /// hidden on the class and reachable only through an IXMLTypeMapper2 reference, where calls
        /// are dispatched through that interface rather than through the public virtual methods.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        extern object IXMLTypeMapper2.ToObject([MarshalAs(UnmanagedType.BStr), In()] string NamespaceURI, [MarshalAs(UnmanagedType.BStr), In()] string TypeName);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int IXMLTypeMapper2.ToInteger([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IXMLTypeMapper2.ToBoolean([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern short IXMLTypeMapper2.ToShort([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern byte IXMLTypeMapper2.ToByte([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern float IXMLTypeMapper2.ToFloat([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern double IXMLTypeMapper2.ToDouble([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern DateTime IXMLTypeMapper2.ToDate([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        extern byte[] IXMLTypeMapper2.ToBinary([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// An explicit implementation compiles only when its signature matches the interface member
        /// exactly, including ref and return types. Any edit here must therefore follow the
        /// IXMLTypeMapper2 declaration, not the public overload above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromInteger([In()] int Value);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromBoolean([In()] bool Value);
        
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromShort([In()] short Value);
        
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromByte([In()] byte Value);
        
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromFloat([In()] float Value);
        
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromDouble([In()] double Value);
        
        
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromDate([In()] DateTime Value);
        
        
        /// <summary>
        /// As with the public FromBinary, the caller's array variable is passed by reference and
        /// may be replaced when the call returns.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper2.FromBinary([In()] ref byte[] Value);


        /// <summary>
        /// FromInt64 and ToInt64 extend the conversions to 64-bit values as public members.
        /// IXMLTypeMapper3 also declares them explicitly below, so a caller holding an
        /// IXMLTypeMapper3 reference reaches those explicit versions, not these.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromInt64([In()] long Value);


        /// <summary>
        /// Like the other To* methods, a failing HRESULT from this parse is raised as an exception.
        /// Callers passing text that may not parse should catch it around the call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern long ToInt64([MarshalAs(UnmanagedType.BStr), In()] string Text);

        /// <summary>
        /// Creates an object of the given type.
        /// </summary>
        /// <param name="NamespaceURI">The NamespaceURI (xmlns)</param>
        /// <param name="TypeName">The local name of the object</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        extern object IXMLTypeMapper3.ToObject([MarshalAs(UnmanagedType.BStr), In()] string NamespaceURI, [MarshalAs(UnmanagedType.BStr), In()] string TypeName);


        /// <summary>
        /// Converts the string to an integer.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern int IXMLTypeMapper3.ToInteger([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts the string to a Boolean variant.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern bool IXMLTypeMapper3.ToBoolean([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts the string to a short variant.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern short IXMLTypeMapper3.ToShort([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts the string to a byte.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern byte IXMLTypeMapper3.ToByte([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts the string to a float.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern float IXMLTypeMapper3.ToFloat([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts the string to a double.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern double IXMLTypeMapper3.ToDouble([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts the string to a date.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern DateTime IXMLTypeMapper3.ToDate([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts the string to a byte array.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern byte[] IXMLTypeMapper3.ToBinary([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// Converts an Int32 to string.
        /// </summary>
        /// <param name="Value">The Int32.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromInteger([In()] int Value);


        /// <summary>
        /// Converts a boolean variant to string.
        /// </summary>
        /// <param name="Value">The boolean variant.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromBoolean([In()] bool Value);


        /// <summary>
        /// Converts a short variant to string.
        /// </summary>
        /// <param name="Value">The short.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromShort([In()] short Value);


        /// <summary>
        /// Converts a byte to string.
        /// </summary>
        /// <param name="Value">The byte.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromByte([In()] byte Value);


        /// <summary>
        /// Converts a float to string.
        /// </summary>
        /// <param name="Value">The float.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromFloat([In()] float Value);


        /// <summary>
        /// Converts a double to string.
        /// </summary>
        /// <param name="Value">The double.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromDouble([In()] double Value);


        /// <summary>
        /// Converts a date to string.
        /// </summary>
        /// <param name="Value">The date.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromDate([In()] DateTime Value);


        /// <summary>
        /// Converts a byte array to string.
        /// </summary>
        /// <param name="Value">The byte array.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromBinary([In()] ref byte[] Value);


        /// <summary>
        /// Converts an INT64 to string.
        /// </summary>
        /// <param name="Value">The INT64.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string IXMLTypeMapper3.FromInt64([In()] long Value);


        /// <summary>
        /// Converts the string to an INT64.
        /// </summary>
        /// <param name="Text">The text string.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern long IXMLTypeMapper3.ToInt64([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// The unsigned conversions are public members with no explicit counterpart in this class.
        /// Each one therefore implicitly implements every interface member on this class that
        /// matches its signature and is not implemented explicitly.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern ushort ToUShort([MarshalAs(UnmanagedType.BStr), In()] string Text);


        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern uint ToUInteger([MarshalAs(UnmanagedType.BStr), In()] string Text);


        /// <summary>
        /// ushort and uint keep their unsigned width across the boundary, so values above the
        /// signed maximum, such as 40000 for ushort, reach the native side unchanged and need no
        /// sign handling here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromUShort([In()] ushort Value);


        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string FromUInteger([In()] uint Value);

        /// <summary>
        /// Comes from ISupportErrorInfo, where a caller asks whether the interface named by riid
        /// reports rich error details. riid is passed by reference because the COM signature takes
        /// a pointer to the GUID. The method returns void, so a failing HRESULT is raised as an
        /// exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([In()] ref Guid riid);
    }
}
