/*
 * Declares eleven COM interfaces from a type library as managed ComImport interfaces, so .NET code
 * can call their COM implementations through runtime callable wrappers by casting an object to one
 * of them. Each interface here derives directly from IUnknown, so every call goes through the
 * native vtable in declaration order, and the Guid attribute supplies the IID the runtime passes
 * to QueryInterface when casting. Strings cross as BSTRs, objects marked Struct cross as VARIANTs,
 * and interface-typed parameters cross as COM interface pointers. PreserveSig is not set, so a
 * failing HRESULT from the COM side becomes a managed exception and the declared return type maps
 * to the method's retval. Several interfaces refer to one another: the enumerator yields
 * ICheckProcessingRecord, the expression parser consumes IExpressionPropertySet, and the
 * check-config helper and deprecated-check collection both work with IRevCheck objects.
 */
namespace ESRI.ArcGIS.ReviewerEngine {
    
    
    /// <summary>
    /// Interface IDialog
    /// Guid: f150a6f8-dc13-4240-8788-db0a35b6bf74
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("F150A6F8-DC13-4240-8788-DB0A35B6BF74")]
    public interface IDialog {
        
        /// <summary>
        /// IDialog's vtable layout is fixed by member order: the WasCanceled getter takes the first
        /// slot after IUnknown, followed by DoModal, the DialogText getter and setter, and
        /// DoModeless. Moving any member, including a property, shifts every later slot so that
        /// calls reach the wrong native function. The DispId plays no part in dispatch here,
        /// because the interface is IUnknown-based rather than IDispatch-based.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678272)]
        bool WasCanceled {
            // WasCanceled is read-only, so it has only a getter slot and managed code cannot
            // assign it. Adding a setter here would insert a slot that the native object does not
            // have.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// Hwnd is the owner window handle, passed as a 32-bit int. The ComAliasName attribute only
        /// records the type library's OLE_HANDLE alias and does not change how the value is
        /// marshaled. Callers that hold an IntPtr handle must convert it to int to match this
        /// signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DoModal([System.Runtime.InteropServices.ComAliasNameAttribute("stdole.OLE_HANDLE")] [System.Runtime.InteropServices.InAttribute()] int Hwnd);
        
        /// <summary>
        /// DialogText is read/write, so it takes two consecutive slots, the getter and then the
        /// setter, directly after DoModal.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678274)]
        string DialogText {
            // The getter receives a native BSTR, which the marshaler copies into a managed string
            // and then frees.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter passes the value as an In-only BSTR. The marshaler allocates it for the
            // call and releases it afterwards, so under COM rules the native side must copy the
            // text if it needs to keep it.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// DoModeless takes no owner handle, unlike DoModal, and occupies the final IDialog slot.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void DoModeless();
    }
    
    /// <summary>
    /// Interface ICheckProcessingRecordEnum
    /// Guid: 6f6087b7-cbde-4c37-8a05-9a3c7c159913
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("6F6087B7-CBDE-4C37-8A05-9A3C7C159913")]
    public interface ICheckProcessingRecordEnum {
        
        /// <summary>
        /// ICheckProcessingRecordEnum exposes three slots in this order: Reset, Next, Append. The
        /// interface declares no count, so a caller cannot size the sequence through it before
        /// walking it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Reset();
        
        /// <summary>
        /// Next returns an interface pointer, which the runtime wraps as ICheckProcessingRecord.
        /// What it yields after the last record depends on the COM implementation, so check the
        /// result before using it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ICheckProcessingRecord Next();
        
        /// <summary>
        /// Append passes the record In-only as an ICheckProcessingRecord pointer. The object passed
        /// must therefore implement that interface or be a wrapper around a COM object that does,
        /// or the marshaler raises an InvalidCastException.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Append([System.Runtime.InteropServices.InAttribute()] [System.Runtime.InteropServices.MarshalAsAttribute(System.Runtime.InteropServices.UnmanagedType.Interface)] ICheckProcessingRecord ipCheckRecord);
    }
    
    /// <summary>
    /// Interface IExpressionParser
    /// Guid: 6f54a790-cebc-496e-9602-2c5a189a122c
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.GuidAttribute("6F54A790-CEBC-496E-9602-2C5A189A122C")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    public interface IExpressionParser {
        
        /// <summary>
        /// IExpressionParser has fifteen vtable slots: the two Evaluate methods, a getter and
        /// setter for each of its four properties, and then the five function-signature methods.
        /// EvaluateExpression takes the expression text, main function name, property set and
        /// expression type as explicit In arguments and returns its result as a BSTR. The eType
        /// argument crosses as the enum's underlying integer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string EvaluateExpression([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strExpression, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string strFunctionMain, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IExpressionPropertySet ipPropSet, [System.Runtime.InteropServices.In()] pltsExpressionType eType);
        
        /// <summary>
        /// EvaluateExpression2 takes no arguments. The four read/write properties declared after it
        /// match the four parameters of EvaluateExpression type for type.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string EvaluateExpression2();
        
        /// <summary>
        /// ExpressionText, like every read/write property here, contributes a getter slot followed
        /// by a setter slot to the vtable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678274)]
        string ExpressionText {
            // The getter converts the native BSTR into a System.String.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // The setter marshals the string In-only, so any change the COM side makes to its
            // buffer never reaches the managed string.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// MainFunctionName has the same BSTR getter and setter shape as ExpressionText and sits
        /// directly after it in the vtable.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678276)]
        string MainFunctionName {
            // A null BSTR from native code arrives here as a null string, not as an empty one.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
            // Assigning null sends a null BSTR to the COM side, and how that is treated depends on
            // the native implementation.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// PropertySet is interface-typed. Both reads and writes cross as IExpressionPropertySet
        /// interface pointers, and the runtime callable wrapper handles their reference counting.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678278)]
        IExpressionPropertySet PropertySet {
            // Each read returns a wrapper for the object the COM side holds. The runtime reuses
            // one wrapper per COM object identity, so repeated reads of the same object compare
            // equal by reference.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
            // The assigned object is passed as an IExpressionPropertySet pointer, so a managed
            // object must implement that interface to be marshaled.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            set;
        }
        
        /// <summary>
        /// ExpressionType carries the pltsExpressionType enum with no MarshalAs attribute, so it
        /// crosses as the enum's underlying integer.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678280)]
        pltsExpressionType ExpressionType {
            // The getter returns the stored value as the enum type. An integer that the enum does
            // not name still converts without error.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter passes the enum In-only, by value.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.InAttribute()]
            set;
        }
        
        /// <summary>
        /// CreateFunctionSignature takes an explicit property set and function name as In
        /// arguments, not the PropertySet property, and returns a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string CreateFunctionSignature([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IExpressionPropertySet ipPropertyset, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrFunctionName);
        
        /// <summary>
        /// ExtractFirstFunctionName and GetFunctionBody take no arguments, so any text they work on
        /// must come from the parser object's own state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ExtractFirstFunctionName();
        
        /// <summary>
        /// Returns a BSTR converted to a managed string. A failing HRESULT raises an exception
        /// instead of returning a value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetFunctionBody();
        
        /// <summary>
        /// GetFunctionSignature picks the function by name through the In-only bstrFunctionName
        /// argument.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetFunctionSignature([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrFunctionName);
        
        /// <summary>
        /// ModifyFunctionSignature takes the new signature first and the function name second.
        /// Swapping these two string arguments still compiles but hands each one to the wrong
        /// native parameter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string ModifyFunctionSignature([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrNewSignature, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrFunctionName);
    }
    
    /// <summary>
    /// Interface IExpressionPropertySet
    /// Guid: cfe7e746-b8f9-4ee1-a3dc-ef3076474c4a
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.GuidAttribute("CFE7E746-B8F9-4EE1-A3DC-EF3076474C4A")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation))]
    public interface IExpressionPropertySet {
        
        /// <summary>
        /// IExpressionPropertySet is the only interface in this file marked FOleAutomation without
        /// FNonExtensible. Its slots run AddProperty, AddPropertyByValue, GetValue,
        /// GetValueByIndex, Clear. AddProperty takes an already built IExpressionPropertyValue,
        /// while AddPropertyByValue supplies the name, value and description separately.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddProperty([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IExpressionPropertyValue Value);
        
        /// <summary>
        /// Value is marshaled as a VARIANT, so boxed primitives and strings map to the matching
        /// VARIANT types and null maps to an empty VARIANT. Name and Description cross as BSTRs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddPropertyByValue([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Value, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Description);
        
        /// <summary>
        /// GetValue takes the entry name as an In BSTR and returns an IExpressionPropertyValue
        /// wrapper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IExpressionPropertyValue GetValue([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name);
        
        /// <summary>
        /// GetValueByIndex takes a 32-bit index. Its valid range and whether it starts at zero or
        /// one are set by the COM implementation; this signature does not fix them.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IExpressionPropertyValue GetValueByIndex([System.Runtime.InteropServices.In] int idx);
        
        /// <summary>
        /// Clear takes no arguments and returns only an HRESULT, which the runtime turns into an
        /// exception on failure.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Clear();
    }
    
    /// <summary>
    /// Interface IConstructableResourceFilter
    /// Guid: 0a605a5f-d86a-471e-acb1-357b7a735051
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.GuidAttribute("0A605A5F-D86A-471E-ACB1-357B7A735051")]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    public interface IConstructableResourceFilter {
        
        /// <summary>
        /// IConstructableResourceFilter has a single slot after IUnknown. AddResource passes an
        /// IRevResource pointer In-only, and nothing in this interface reads resources back.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddResource([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResource ipResource);
    }
    
    /// <summary>
    /// Interface ICheckConfigHelper
    /// Guid: 9c353180-99c1-478e-af8e-fd67f1e94917
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("9C353180-99C1-478E-AF8E-FD67F1E94917")]
    public interface ICheckConfigHelper {
        
        /// <summary>
        /// ICheckConfigHelper receives the IRevCheckConfig to act on as an argument to each of its
        /// fourteen methods, rather than holding it in a property. InitializeCheckConfig takes that
        /// config together with an IRevCheck, both as In interface pointers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void InitializeCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipCheckConfig, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheck ipCheck);
        
        /// <summary>
        /// GetParameterFromCheckConfig addresses a parameter by the pair sKey and sParamName. It
        /// returns a VARIANT, which the marshaler converts to a boxed managed value, or to null for
        /// an empty VARIANT.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        object GetParameterFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sKey, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sParamName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
        
        /// <summary>
        /// AddParameterToCheckConfig uses the same sKey and sParamName pair as
        /// GetParameterFromCheckConfig. It puts ipConfig third and the VARIANT value last, so
        /// argument positions differ between the getter and the setter.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddParameterToCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sKey, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sParamName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object Param);
        
        /// <summary>
        /// AddResourcesToCheckConfig takes the config first and the resource collection second,
        /// unlike the parameter methods, where the config comes after the names.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddResourcesToCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevResourceCollection ipResources);
        
        /// <summary>
        /// GetResourcesFromCheckConfig returns an IRevResourceCollection wrapper, the same type
        /// that AddResourcesToCheckConfig accepts.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IRevResourceCollection GetResourcesFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
        
        /// <summary>
        /// sGUID is a plain BSTR, not a System.Guid, so the text format accepted is whatever the
        /// COM side parses.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetCheckGUIDFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sGUID);
        
        /// <summary>
        /// Returns the GUID as text. If a System.Guid is needed, Guid.Parse converts it and throws
        /// a FormatException on text that is not a GUID.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCheckGUIDFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
        
        /// <summary>
        /// SetCheckNameFromCheckConfig takes the config first and the name second, passing the name
        /// In-only as a BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetCheckNameFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sName);
        
        /// <summary>
        /// Returns the name as a managed string, or null if the native side returns a null BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCheckNameFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
        
        /// <summary>
        /// GetCheckConfigVersion returns a plain 32-bit int and has no matching setter in this
        /// interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetCheckConfigVersion([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
        
        /// <summary>
        /// SetCheckNotesToCheckConfig takes the config first and the notes BSTR second, the same
        /// order as the name and GUID setters.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetCheckNotesToCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sNotes);
        
        /// <summary>
        /// Returns the notes as a managed string converted from the native BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetCheckNotesFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
        
        /// <summary>
        /// lngSeverity is a 32-bit int passed by value, and the declaration enforces no range on
        /// it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetCheckSeverityToCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig, [System.Runtime.InteropServices.In] int lngSeverity);
        
        /// <summary>
        /// Returns the severity as a 32-bit int, the same type the setter accepts.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        int GetCheckSeverityFromCheckConfig([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheckConfig ipConfig);
    }
    
    /// <summary>
    /// Interface ICheckProcessingRecord
    /// Guid: de4c37a6-82be-479b-97a5-ac7d6983da8d
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("DE4C37A6-82BE-479B-97A5-AC7D6983DA8D")]
    public interface ICheckProcessingRecord {
        
        /// <summary>
        /// ICheckProcessingRecord has a single slot, AddCheckName, which takes an In-only BSTR.
        /// Records of this type are returned by ICheckProcessingRecordEnum.Next and passed in
        /// through its Append method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddCheckName([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sCheckName);
    }
    
    /// <summary>
    /// Interface ICloneHelper
    /// Guid: e71d330f-5da5-4c42-9689-98344978147b
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("E71D330F-5DA5-4C42-9689-98344978147B")]
    public interface ICloneHelper {
        
        /// <summary>
        /// ICloneHelper types every argument and return value as esriSystem.IPersist, so each
        /// object passed must expose IPersist. Clone returns an IPersist reference. The caller must
        /// cast it to any more specific interface, and that cast throws InvalidCastException if the
        /// returned object lacks the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IPersist Clone([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPersist ipCloner);
        
        /// <summary>
        /// Assign takes the source first and the target second. Both have the same type, so
        /// swapping them compiles without error and the order must be kept by hand.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Assign([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPersist ipSource, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPersist ipTarget);
        
        /// <summary>
        /// IsEqual and IsIdentical take the same source and target pair and return a bool converted
        /// from the native result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsEqual([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPersist ipSource, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPersist ipTarget);
        
        /// <summary>
        /// IsIdentical follows IsEqual in the vtable as a separate slot, so each call reaches its
        /// own native method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsIdentical([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPersist ipSource, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPersist ipTarget);
    }
    
    /// <summary>
    /// Interface ICancelProcessDialog
    /// Guid: 7385a70f-9246-44e4-ae09-c325d52629a1
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("7385A70F-9246-44E4-AE09-C325D52629A1")]
    public interface ICancelProcessDialog {
        
        /// <summary>
        /// ICancelProcessDialog has six slots in this order: ResetCount, Continue, SetMessage,
        /// Show, Hide, SetStatus. ResetCount takes no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ResetCount();
        
        /// <summary>
        /// Continue takes no arguments and returns a bool, so any state it reports is held inside
        /// the dialog object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool Continue();
        
        /// <summary>
        /// SetMessage and SetStatus each take a single In BSTR. They are distinct slots, so calling
        /// one in place of the other reaches a different native method.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetMessage([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sMessage);
        
        /// <summary>
        /// Show takes no owner window handle, unlike IDialog.DoModal.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Show();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Hide();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetStatus([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string sStatus);
    }
    
    /// <summary>
    /// Interface IDeltaFilterSelectionCache
    /// Guid: e83e9524-618f-4769-bd6f-4e69c232b4aa
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("E83E9524-618F-4769-BD6F-4E69C232B4AA")]
    public interface IDeltaFilterSelectionCache {
        
        /// <summary>
        /// IDeltaFilterSelectionCache exposes StartCache, StopCache and GetSelectionSet in that
        /// vtable order. The first two take no arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void StartCache();
        
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void StopCache();
        
        /// <summary>
        /// GetSelectionSet takes a Geodatabase workspace plus two BSTRs, the table location and
        /// then the table name, and returns an ISelectionSet wrapper. The two strings share a type,
        /// so their order must be kept by hand.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.Geodatabase.ISelectionSet GetSelectionSet([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspace ipWS, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrTableLocation, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrTableName);
    }
    
    /// <summary>
    /// Interface IDeprecatedCheckCollection
    /// Guid: 6fa615d2-e0c8-4f89-aad3-3145431521bc
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute((System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation 
                    | System.Runtime.InteropServices.TypeLibTypeFlags.FNonExtensible))]
    [System.Runtime.InteropServices.GuidAttribute("6FA615D2-E0C8-4F89-AAD3-3145431521BC")]
    public interface IDeprecatedCheckCollection {
        
        /// <summary>
        /// IDeprecatedCheckCollection offers index-based access through DeprecatedCheckCount,
        /// GetDeprecatedCheck and GetDeprecatedCheckGroupname, and whole-collection access through
        /// GetDeprecatedChecks. As elsewhere in this file, the DispId has no effect on vtable
        /// dispatch.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678272)]
        int DeprecatedCheckCount {
            // The count is read-only, with one getter slot returning a 32-bit int.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }
        
        /// <summary>
        /// GetDeprecatedCheck and GetDeprecatedCheckGroupname both take a 32-bit lngIndex. The
        /// valid range for that index is governed by the COM side, not by these declarations.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        IRevCheck GetDeprecatedCheck([System.Runtime.InteropServices.In] int lngIndex);
        
        /// <summary>
        /// Returns the group name as a managed string converted from the native BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        string GetDeprecatedCheckGroupname([System.Runtime.InteropServices.In] int lngIndex);
        
        /// <summary>
        /// AddDeprecratedCheck takes the group name BSTR first and the IRevCheck pointer second,
        /// both In-only.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddDeprecratedCheck([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrGroupName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] IRevCheck ipRevCheckName);
        
        /// <summary>
        /// GetDeprecatedChecks returns the checks as an esriSystem IArray wrapper, not through the
        /// index methods above.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IArray GetDeprecatedChecks();
        
        /// <summary>
        /// ContainsCheckByname takes a check name as a BSTR, returns a bool, and is the final slot
        /// of the interface.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool ContainsCheckByname([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string bstrCheckName);
    }
}
