/*
 * Declares managed views of COM interfaces for geoprocessing tool extensions, their factories,
 * tool information and a collection of tool information, so that .NET code can call COM objects
 * through them. Each interface is bound by its IID and by IUnknown vtable layout, so the declared
 * member order is the call-slot order and cannot be rearranged without breaking calls.
 * IGPToolExtensionFactory and IGPToolExtension refer to each other: the factory's Create returns
 * an extension, an extension's ToolExtensionFactory returns a factory, and PostCreateTool and Edit
 * take an extension back. The Gen pair repeats that shape with Gen types, and its factory returns
 * the three default strings from separate getters instead of through out parameters of Create.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    #region Interfaces

    /// <summary>
    /// ComImport with this Guid makes a cast of a COM object to IGPToolExtension a QueryInterface
    /// for this IID. InterfaceIsIUnknown means calls bind by vtable slot in declared order, and the
    /// DispId values are not used to dispatch them.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.Guid("AD1CB977-D8B6-4D54-8C85-86D6E533649B")]
    public interface IGPToolExtension
    {
        /// <summary>
        /// Returns the factory as an interface pointer, typed as IGPToolExtensionFactory rather
        /// than the Gen factory. A null pointer from the COM side arrives as a null reference.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678272)]
        ESRI.ArcGIS.Geoprocessing.IGPToolExtensionFactory ToolExtensionFactory
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// This property has both a getter and a setter, and each accessor takes its own vtable
        /// slot, getter first. That is why the next DispId skips from 1610678273 to 1610678275.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678273)]
        ESRI.ArcGIS.Geoprocessing.IGPCustomToolHelper CustomToolHelper
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter passes the helper in as an interface pointer. Assigning null passes a
            // null pointer to the COM object.
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// The CLSID comes back as an esriSystem UID object, not as a System.Guid, so it is read
        /// through that object's own members.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678275)]
        ESRI.ArcGIS.esriSystem.UID DialogCLSID
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// ParameterInfo is an untyped esriSystem IArray, and nothing here fixes its element type.
        /// Code that reads it must cast each element it takes out.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678276)]
        ESRI.ArcGIS.esriSystem.IArray ParameterInfo
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// PreserveSig is not set, so the marshaler treats the native return as an HRESULT: a
        /// failure code becomes an exception, and the bool comes from the retval slot. In COM
        /// interop a bool marshals as VARIANT_BOOL by default.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsValid();

        /// <summary>
        /// Like IsValid, this and the next two checks take no arguments, so each answer depends
        /// only on the extension object's own state.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsLicensedForProduct();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsLicensed();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CanEditSource();

        /// <summary>
        /// The result is marshaled as an IUnknown pointer, so the managed value is a COM object
        /// wrapper or null, never a boxed value. IGPToolExtensionGen declares the same method with
        /// VARIANT marshaling instead.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object GetRenderer([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPParameter pParam);

        /// <summary>
        /// The parameter values, the updateValues flag and an environment manager go in, and the
        /// messages come back as an IGPMessages interface pointer. In stops only the references
        /// from being copied back. The array and manager behind them are passed as pointers to the
        /// same objects, not as copies.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.Geodatabase.IGPMessages Validate([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.In()] bool updateValues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr);

        /// <summary>
        /// Execute has no return value, so anything it reports must go through the objects passed
        /// in, such as Messages, or surface as an exception from a failure HRESULT. All four
        /// arguments are passed as In interface pointers.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Execute([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages Messages);

        /// <summary>
        /// action is an enum passed by value and Interval a plain 32-bit int. The Metadata property
        /// set goes in as an interface pointer, so the callee works on the caller's object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SynchronizeMetadata([System.Runtime.InteropServices.In()] ESRI.ArcGIS.Geodatabase.esriMetadataSyncAction action, [System.Runtime.InteropServices.In()] int Interval, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet Metadata);
    }

    /// <summary>
    /// The factory has its own IID and the same IUnknown vtable binding, so its member order is
    /// fixed the same way as the extension's.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.Guid("F0A6E875-EC4E-4B83-8599-77B04766D717")]
    public interface IGPToolExtensionFactory
    {
        /// <summary>
        /// CLSID returns a UID object, like DialogCLSID on the extension.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678272)]
        ESRI.ArcGIS.esriSystem.UID CLSID
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The BStr return is copied into a managed string, and the marshaler frees the native BSTR
        /// after the call.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678273)]
        string ToolExtensionName
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The OLE_HANDLE alias marks this int as a handle value. It is declared as a 32-bit int,
        /// not IntPtr, so the handle crosses as an integer. The image properties that follow use
        /// the same form.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678274)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int SmallImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// LargeImage pairs with SmallImage. Each property with only a getter takes one vtable
        /// slot, so the DispIds here rise by one per property.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678275)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int LargeImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The invalid-state images come as a small and a large pair, in the same slot order as the
        /// plain images above.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678276)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int SmallInvalidImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678277)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int LargeInvalidImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The unlicensed images form the third small and large pair. Together with the four above,
        /// the factory has six handle-valued image properties.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678278)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int SmallUnlicensedImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678279)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int LargeUnlicensedImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// Create takes a parent handle and a destination toolbox and returns the new extension. It
        /// also fills three out strings: the defaults for name, display name and description. Each
        /// out BSTR is converted to a managed string and freed by the marshaler, and the caller
        /// must supply all three out variables.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.Geoprocessing.IGPToolExtension Create([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int Parent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolbox destination, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string defaultName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string defaultDisplayName, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string defaultDescription);

        /// <summary>
        /// PostCreateTool takes the same kind of parent handle and an extension, such as one
        /// returned by Create. Nothing in this interface enforces calling the two in that order.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PostCreateTool([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int Parent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolExtension ToolExtension);

        /// <summary>
        /// CanEdit takes no extension, so its answer concerns the factory itself. Edit, next, takes
        /// a parent handle and a specific extension.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CanEdit();

        /// <summary>
        /// Edit receives the extension as an In interface pointer, so any changes are made on the
        /// caller's object rather than returned as a new one.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Edit([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int Parent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolExtension ToolExtension);
    }

    /// <summary>
    /// This factory has the same eight properties, in the same order and with the same DispIds, as
    /// IGPToolExtensionFactory, but a distinct IID. An object cast to one can be used as the other
    /// only if it also answers QueryInterface for that IID.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.Guid("50544432-54A5-4317-96EF-A8D51AD09A80")]
    public interface IGPToolExtensionFactoryGen
    {
        /// <summary>
        /// CLSID holds the first slot here too, so the property layout matches the other factory
        /// slot for slot up to LargeUnlicensedImage.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678272)]
        ESRI.ArcGIS.esriSystem.UID CLSID
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678273)]
        string ToolExtensionName
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The image properties again carry OLE_HANDLE values as 32-bit ints, in small and large
        /// pairs for the plain, invalid and unlicensed states.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678274)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int SmallImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678275)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int LargeImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678276)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int SmallInvalidImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678277)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int LargeInvalidImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678278)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int SmallUnlicensedImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        [System.Runtime.InteropServices.DispId(1610678279)]
        [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
        int LargeUnlicensedImage
        {
            [return: System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The three defaults that IGPToolExtensionFactory.Create returns through out parameters
        /// are separate BSTR getters here, so they can be read without creating an extension.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetDefaultName();

        /// <summary>
        /// Like GetDefaultName, this marshals a BSTR into a managed string and frees the native
        /// copy.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetDefaultDisplayName();

        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        string GetDefaultDescription();

        /// <summary>
        /// Create takes only the parent handle and destination and returns IGPToolExtensionGen, not
        /// IGPToolExtension. The two are unrelated managed interfaces, so one cannot be passed
        /// where the other is expected without a cast that succeeds through QueryInterface.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.Geoprocessing.IGPToolExtensionGen Create([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int Parent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolbox destination);

        /// <summary>
        /// PostCreateTool and Edit here take an IGPToolExtensionGen, matching the type this
        /// factory's Create returns.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void PostCreateTool([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int Parent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolExtensionGen ToolExtension);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CanEdit();

        /// <summary>
        /// Like the other factory, Edit takes the parent handle first and then the extension, both
        /// as In arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Edit([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int Parent, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolExtensionGen ToolExtension);
    }

    /// <summary>
    /// IGPToolExtensionGen mirrors IGPToolExtension in member order and DispIds. The only
    /// differences are that ToolExtensionFactory returns the Gen factory and that GetRenderer uses
    /// different return marshaling.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.Guid("EA078957-3CB7-41B6-82BA-2F67F4B2F64F")]
    public interface IGPToolExtensionGen
    {
        /// <summary>
        /// Returns IGPToolExtensionFactoryGen, completing the link between the Gen factory and its
        /// extensions.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678272)]
        ESRI.ArcGIS.Geoprocessing.IGPToolExtensionFactoryGen ToolExtensionFactory
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// As on IGPToolExtension, the getter and setter take two slots, so DialogCLSID's DispId is
        /// 1610678275.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678273)]
        ESRI.ArcGIS.Geoprocessing.IGPCustomToolHelper CustomToolHelper
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        [System.Runtime.InteropServices.DispId(1610678275)]
        ESRI.ArcGIS.esriSystem.UID DialogCLSID
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// ParameterInfo is again an untyped IArray whose elements must be cast by the reader.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678276)]
        ESRI.ArcGIS.esriSystem.IArray ParameterInfo
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// These four checks repeat the IGPToolExtension ones: VARIANT_BOOL results, and an
        /// exception when the HRESULT signals failure.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsValid();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsLicensedForProduct();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsLicensed();

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool CanEditSource();

        /// <summary>
        /// UnmanagedType.Struct on an object return marshals a VARIANT. The managed value can
        /// therefore be a boxed primitive, a string, a COM object wrapper or null, depending on the
        /// VARIANT's type, so callers must test the type before casting.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        object GetRenderer([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPParameter pParam);

        /// <summary>
        /// Validate has the same signature and marshaling as on IGPToolExtension, returning the
        /// messages as an interface pointer.
        /// </summary>
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        ESRI.ArcGIS.Geodatabase.IGPMessages Validate([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.In()] bool updateValues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr);

        /// <summary>
        /// Execute is identical to the IGPToolExtension version. With no return value, anything it
        /// reports goes through the passed-in objects or an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Execute([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IArray paramvalues, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.ITrackCancel TrackCancel, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPEnvironmentManager pEnvMgr, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IGPMessages Messages);

        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SynchronizeMetadata([System.Runtime.InteropServices.In()] ESRI.ArcGIS.Geodatabase.esriMetadataSyncAction action, [System.Runtime.InteropServices.In()] int Interval, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet Metadata);
    }

    /// <summary>
    /// IGPToolInfo2 has three read-write properties. Each getter and setter pair takes two slots,
    /// which is why the DispIds step by two: 1610678272, 1610678274 and 1610678276.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.Guid("B77F9FEB-2937-4BD0-B4A7-0E1D3F6317D8")]
    public interface IGPToolInfo2
    {
        [System.Runtime.InteropServices.DispId(1610678272)]
        string Description
        {
            // Description uses BSTR in both directions. The setter converts the managed string
            // into a BSTR for the duration of the call.
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// MinimumProduct is a plain 32-bit int, and no mapping of its values is declared here, so
        /// code should not assume a range for it.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678274)]
        int MinimumProduct
        {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter marks its value In, so it is passed by value and nothing is copied back.
            [param: System.Runtime.InteropServices.In()]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }

        /// <summary>
        /// Both accessors pass an ILongArray interface pointer. The setter hands over a reference
        /// to the caller's array object, and whether the COM side copies the elements is up to that
        /// object.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610678276)]
        ESRI.ArcGIS.esriSystem.ILongArray RequiredExtensions
        {
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            set;
        }
    }

    /// <summary>
    /// IGPToolInfos is a list-like collection with add, insert by position, remove by position and
    /// clear. No count or item getter is declared on it, so entries cannot be read back through
    /// this interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImport()]
    [System.Runtime.InteropServices.InterfaceType(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.Guid("7B12C4C1-4717-4B73-960D-2F394419D461")]
    public interface IGPToolInfos
    {
        /// <summary>
        /// Add takes the base IGPToolInfo interface, so an IGPToolInfo2 reference must be cast to
        /// IGPToolInfo before it can be passed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Add([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolInfo pInfo);

        /// <summary>
        /// Index is a 32-bit int passed by value ahead of the info. How an out-of-range index is
        /// handled is up to the COM object, and a failure HRESULT surfaces as an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Insert([System.Runtime.InteropServices.In()] int Index, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geoprocessing.IGPToolInfo pInfo);

        /// <summary>
        /// Remove identifies the entry by position, not by the info object, so the caller needs the
        /// index of the entry to remove.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Remove([System.Runtime.InteropServices.In()] int Index);

        /// <summary>
        /// RemoveAll takes no arguments. Like the other members, it reports failure only through
        /// its HRESULT, which the marshaler turns into an exception.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveAll();
    }
    #endregion
}
