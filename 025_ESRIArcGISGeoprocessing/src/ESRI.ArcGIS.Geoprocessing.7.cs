/*
 * Declares .NET wrappers for COM classes of the geoprocessing library, so managed code can create
 * them with new and call them through the interfaces each one lists. Each class carries its COM
 * class identifier in its Guid attribute. Every member is an extern InternalCall whose work is
 * done by the COM object, and the runtime converts arguments and results as the MarshalAs
 * attributes specify. Three classes share the same IGPFunction surface of Validate, Execute,
 * IsLicensed and GetRenderer, one is a data type with cloning and value creation, and one is a
 * server object taking requests as bytes, strings or REST parts. No fields exist, so no state is
 * kept on the managed side.
 */
namespace ESRI.ArcGIS.Geoprocessing
{
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    /// <summary>
    /// ComImport with Guid makes new create the COM object by this class identifier, and
    /// ClassInterfaceType.None means no class interface is generated, so callers reach the object
    /// only through the interfaces it implements.
    /// </summary>
    [Guid("B5F37D3B-59A9-45DD-8F9C-C3D8BD226D79"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPINFOExpressionTypeClass : GPINFOExpressionType, IGPINFOExpressionType, IGPStringType, IGPDataType, IClone
    {
        /// <summary>
        /// src crosses as a COM interface pointer, and which of its state is taken over is decided
        /// inside the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        /// <summary>
        /// The text goes across as a BSTR, and the returned IGPValue arrives as a runtime wrapper
        /// around the COM interface.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPValue CreateValue([In, MarshalAs(UnmanagedType.BStr)] string text);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// Validation results come back as an IGPMessage object the caller inspects, rather than as
        /// a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateDataType([In, MarshalAs(UnmanagedType.Interface)] IGPDataType Type);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage ValidateValue([In, MarshalAs(UnmanagedType.Interface)] IGPValue Value, [In, MarshalAs(UnmanagedType.Interface)] IGPDomain Domain);

        /// <summary>
        /// Every property in this class has only a get accessor, so all are read-only from managed
        /// code.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.UID ControlCLSID { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }

        public virtual extern string DisplayName { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }

        public virtual extern ESRI.ArcGIS.esriSystem.IName FullName { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)] get; }

        public virtual extern string HelpFile { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }

        /// <summary>
        /// HelpContext is a plain int and needs no MarshalAs attribute, unlike the string and
        /// interface properties around it.
        /// </summary>
        public virtual extern int HelpContext { [MethodImpl(MethodImplOptions.InternalCall)] get; }

        public virtual extern string MetadataFile { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }

        public virtual extern string Name { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }
    }

    /// <summary>
    /// Carries the same COM creation and class-interface attributes as the data type above, with
    /// its own class identifier.
    /// </summary>
    [Guid("111FE3A4-4E66-4AF2-A95A-50DD7A7960D1"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class GPImportCacheClass : GPImportCache, IGPFunction
    {
        /// <summary>
        /// Execute returns void and has no out parameters, so anything it produces reaches the
        /// caller only through the objects passed in, such as message.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
        /// <summary>
        /// UnmanagedType.Struct marshals the result as a COM VARIANT, so the caller receives a
        /// boxed value or wrapper whose type must be checked before use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        /// <summary>
        /// updateValues is a plain bool, and the outcome of validation is returned as an
        /// IGPMessages collection.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
    }

    /// <summary>
    /// Exposes exactly the same IGPFunction members and signatures as GPImportCacheClass, differing
    /// only in the class identifier used for creation.
    /// </summary>
    [Guid("29CD3E7A-6191-48E3-A456-83BB15A6C1E4"), ComImport, TypeLibType(TypeLibTypeFlags.FCanCreate), ClassInterface(ClassInterfaceType.None)]
    public class GPImportCacheWorkerClass : GPImportCacheWorker, IGPFunction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
    }

    /// <summary>
    /// Another IGPFunction class with the same four members, created through its own class
    /// identifier.
    /// </summary>
    [Guid("9C243BE3-2116-4304-961A-987165FB3207"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPImportMapServerCacheClass : GPImportMapServerCache, IGPFunction
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Execute([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel TrackCancel, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr, [In, MarshalAs(UnmanagedType.Interface)] IGPMessages message);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        public virtual extern object GetRenderer([In, MarshalAs(UnmanagedType.Interface)] IGPParameter pParam);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLicensed();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessages Validate([In, MarshalAs(UnmanagedType.Interface)] IArray paramvalues, [In] bool updateValues, [In, MarshalAs(UnmanagedType.Interface)] IGPEnvironmentManager envMgr);
    }

    /// <summary>
    /// Implements construction, activation, logging, error-info, server-object and several
    /// request-handler interfaces on one COM object.
    /// </summary>
    [Guid("79DB0749-8845-40F6-8B9A-53402F2F6344"), ComImport, ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class GPJobServerClass : GPJobServer, IObjectConstruct, IRequestHandler, IRequestHandler2, IObjectActivate, ILogSupport, ISupportErrorInfo, ESRI.ArcGIS.Server.IServerObject, IGPJobServerExe, IRESTRequestHandler
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Activate();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Construct([In, MarshalAs(UnmanagedType.Interface)] IPropertySet props);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deactivate();
        /// <summary>
        /// The [In] attribute marks the request array for inbound marshaling only, and the response
        /// arrives as a separate byte array.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern byte[] HandleBinaryRequest([In] ref byte[] request);
        /// <summary>
        /// This overload takes the same request plus an ITrackCancel, passed as an interface
        /// pointer.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern byte[] HandleBinaryRequest([In] ref byte[] request, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel pTrackCancel);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern byte[] HandleBinaryRequest2([In, MarshalAs(UnmanagedType.BStr)] string Capabilities, [In] ref byte[] request);
        /// <summary>
        /// The six string inputs go across as BSTRs, and responseProperties is an out parameter
        /// filled by the COM object and returned alongside the byte array result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern byte[] HandleRESTRequest([In, MarshalAs(UnmanagedType.BStr)] string Capabilities, [In, MarshalAs(UnmanagedType.BStr)] string resourceName, [In, MarshalAs(UnmanagedType.BStr)] string operationName, [In, MarshalAs(UnmanagedType.BStr)] string operationInput, [In, MarshalAs(UnmanagedType.BStr)] string outputFormat, [In, MarshalAs(UnmanagedType.BStr)] string requestProperties, [MarshalAs(UnmanagedType.BStr)] out string responseProperties);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string HandleStringRequest([In, MarshalAs(UnmanagedType.BStr)] string Capabilities, [In, MarshalAs(UnmanagedType.BStr)] string request);
        /// <summary>
        /// As an explicit implementation, calls made through IRequestHandler2 reach this member
        /// rather than the public HandleBinaryRequest with the same signature.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern byte[] ESRI.ArcGIS.esriSystem.IRequestHandler2.HandleBinaryRequest([In] ref byte[] request);
        /// <summary>
        /// Likewise, IRequestHandler2 callers reach this explicit member, not the public
        /// HandleStringRequest above.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        extern string ESRI.ArcGIS.esriSystem.IRequestHandler2.HandleStringRequest([In, MarshalAs(UnmanagedType.BStr)] string Capabilities, [In, MarshalAs(UnmanagedType.BStr)] string request);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InitLogging([In, MarshalAs(UnmanagedType.Interface)] ILog Log);
        /// <summary>
        /// riid goes by reference because the COM signature takes a pointer to a GUID, and with a
        /// void return the runtime raises a failing HRESULT as an exception.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([In] ref Guid riid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        public virtual extern string GetSchema();
        /// <summary>
        /// ConfigurationName and TypeName below are read-only strings supplied by the COM object.
        /// </summary>
        public virtual extern string ConfigurationName { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }

        public virtual extern string TypeName { [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.BStr)] get; }
    }
}
