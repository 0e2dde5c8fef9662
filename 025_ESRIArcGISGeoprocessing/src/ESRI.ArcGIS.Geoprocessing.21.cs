namespace ESRI.ArcGIS.Geoprocessing {
    /// <summary>
    /// This is the COM coclass for the toolbox workspace extension. ClassInterfaceType.None means
    /// no class interface is generated, so members are reached only through the listed interfaces.
    /// FCanCreate lets managed code construct it with new.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("4F3ACFF5-E59F-404E-99DB-5DB5D24115F4")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class ToolboxWorkspaceExtensionClass : ToolboxWorkspaceExtension, ESRI.ArcGIS.Geodatabase.IWorkspaceExtension, ESRI.ArcGIS.Geodatabase.IWorkspaceExtensionControl, IToolboxWorkspaceExtension {
        /// <summary>
        /// The getter forwards to the COM object through InternalCall. The name comes back as a
        /// BStr and is converted to a managed string.
        /// </summary>
        public virtual extern string Name {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }

        /// <summary>
        /// This is the extension's identifier, returned as a UID interface pointer.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.UID GUID {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// C# has no indexed properties, so the COM property PrivateDatasetNames is exposed as a
        /// get_ method taking the dataset type. Renaming it would break the link to the COM
        /// accessor.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IEnumBSTR get_PrivateDatasetNames([System.Runtime.InteropServices.In] ESRI.ArcGIS.Geodatabase.esriDatasetType dtype);

        /// <summary>
        /// This is a read-only enumeration of table names, returned as an interface pointer.
        /// </summary>
        public virtual extern ESRI.ArcGIS.esriSystem.IEnumBSTR DataDictionaryTableNames {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }

        /// <summary>
        /// Init receives the workspace helper from the geodatabase side. Shutdown is its
        /// counterpart in IWorkspaceExtensionControl.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Init([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceHelper WorkspaceHelper);

        /// <summary>
        /// Shutdown is the closing half of the IWorkspaceExtensionControl pair begun by Init.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();
    }

    /// <summary>
    /// This is the COM coclass for the toolbox workspace factory. It implements both
    /// IWorkspaceFactory and IWorkspaceFactory2, and the shared members are declared once per
    /// interface further down.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("E9231B31-2A34-4729-8DE2-12CF39674B1B")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class ToolboxWorkspaceFactoryClass : ToolboxWorkspaceFactory, ESRI.ArcGIS.Geodatabase.IWorkspaceFactory, ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2, IToolboxWorkspaceFactory, ESRI.ArcGIS.esriSystem.ISupportErrorInfo {
        /// <summary>
        /// The window handle travels as a 32-bit int aliased to OLE_HANDLE, not IntPtr. Changing
        /// the type would alter the COM signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IWorkspace Open([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ConnectionProperties, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// The path is marshaled as a BStr. The handle follows the same int convention as Open.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IWorkspace OpenFromFile([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// This returns a workspace name, not an open workspace.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IWorkspaceName Create([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string parentDirectory, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ConnectionProperties, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// Both ContainsWorkspace and GetWorkspaceName take a parent directory plus an IFileNames
        /// set.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool ContainsWorkspace([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string parentDirectory, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IFileNames fileNames);

        /// <summary>
        /// Like ContainsWorkspace, this takes a parent directory plus an IFileNames set, and it
        /// returns a name object.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IWorkspaceName GetWorkspaceName([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string parentDirectory, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IFileNames fileNames);

        /// <summary>
        /// The class identifier is returned as a UID interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.UID GetClassID();

        /// <summary>
        /// The bool result uses the default COM interop bool marshaling.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsWorkspace([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);

        /// <summary>
        /// This returns the connection properties read from the file as an IPropertySet.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IPropertySet ReadConnectionPropertiesFromFile([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);

        /// <summary>
        /// The COM indexed property WorkspaceDescription is exposed as a method. The plural flag
        /// selects the singular or plural wording.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string get_WorkspaceDescription([System.Runtime.InteropServices.In] bool plural);

        /// <summary>
        /// This is a read-only workspace type.
        /// </summary>
        public virtual extern ESRI.ArcGIS.Geodatabase.esriWorkspaceType WorkspaceType {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// The copied name comes back through the out argument, separate from the bool result. The
        /// caller must check the result before relying on the copy.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Copy([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceName WorkspaceName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string destinationFolder, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IWorkspaceName workspaceNameCopy);

        /// <summary>
        /// Unlike Copy, Move has no out argument, and the result is only the bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool Move([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceName WorkspaceName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string destinationFolder);

        /// <summary>
        /// This explicit IWorkspaceFactory2.Open has the same signature as the public Open above,
        /// but IWorkspaceFactory2 has its own slots. Removing it would leave calls made through
        /// that interface with nothing to bind to. Calls through IWorkspaceFactory keep using the
        /// public member.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern ESRI.ArcGIS.Geodatabase.IWorkspace ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.Open([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ConnectionProperties, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for OpenFromFile. It must match the public version's
        /// marshaling exactly: BStr file name and an int window handle.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern ESRI.ArcGIS.Geodatabase.IWorkspace ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.OpenFromFile([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for Create. Argument order is parent directory,
        /// name, properties, handle. Reordering it here or in the public version would pass the
        /// strings to the wrong COM arguments.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern ESRI.ArcGIS.Geodatabase.IWorkspaceName ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.Create([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string parentDirectory, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet ConnectionProperties, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for ContainsWorkspace. The bool return uses the
        /// default COM interop marshaling for bool, so both declarations must stay unannotated
        /// alike.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.ContainsWorkspace([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string parentDirectory, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IFileNames fileNames);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for GetWorkspaceName. It is kept separate from the
        /// public member so both interfaces resolve.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern ESRI.ArcGIS.Geodatabase.IWorkspaceName ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.GetWorkspaceName([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string parentDirectory, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IFileNames fileNames);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for GetClassID. The returned UID is marshaled as an
        /// interface pointer.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern ESRI.ArcGIS.esriSystem.UID ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.GetClassID();

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for IsWorkspace.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.IsWorkspace([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for ReadConnectionPropertiesFromFile.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        extern ESRI.ArcGIS.esriSystem.IPropertySet ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.ReadConnectionPropertiesFromFile([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string fileName);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for the indexed WorkspaceDescription accessor.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        extern string ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.get_WorkspaceDescription([System.Runtime.InteropServices.In] bool plural);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for the read-only WorkspaceType property. It has no
        /// setter, so none must be added here or on the public one.
        /// </summary>
        extern ESRI.ArcGIS.Geodatabase.esriWorkspaceType ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.WorkspaceType {
            [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
        }

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for Copy. The last argument is out-only, so the
        /// caller's variable is overwritten and never read.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.Copy([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceName WorkspaceName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string destinationFolder, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.Geodatabase.IWorkspaceName workspaceNameCopy);

        /// <summary>
        /// This is the IWorkspaceFactory2 slot for Move.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        extern bool ESRI.ArcGIS.Geodatabase.IWorkspaceFactory2.Move([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IWorkspaceName WorkspaceName, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string destinationFolder);

        /// <summary>
        /// OpenFromString belongs to IToolboxWorkspaceFactory and has no IWorkspaceFactory2
        /// duplicate.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IWorkspace OpenFromString([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string connectStr, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.ComAliasName("esriSystem.OLE_HANDLE")] int hWnd);

        /// <summary>
        /// A void return means a failing HRESULT surfaces as an exception instead of a return code.
        /// riid is passed by reference, matching the COM signature.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([System.Runtime.InteropServices.In] ref System.Guid riid);
    }

    /// <summary>
    /// This is the COM coclass for the catalog path parser. It exposes name parsing and workspace
    /// data elements.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.Guid("E195A699-7C96-4B48-B4C7-63D3B43C3155")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    public class WCSCatalogPathParserClass : WCSCatalogPathParser, ESRI.ArcGIS.esriSystem.IParseNameString, ESRI.ArcGIS.Geodatabase.IWorkspaceDataElements {
        /// <summary>
        /// CanParse lets a caller test a string before calling Parse.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool CanParse([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NameString);

        /// <summary>
        /// This returns an IName for the given name string.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IName Parse([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string NameString);

        /// <summary>
        /// The browse options govern the returned data element.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement GetWorkspaceDataElement([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions browseOptions);

        /// <summary>
        /// datasetSpec is marshaled as IUnknown, so any COM object may be passed.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.Geodatabase.IDataElement GetDatasetDataElement([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object datasetSpec, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Geodatabase.IDEBrowseOptions browseOptions);
    }

    /// <summary>
    /// This is the COM coclass for the web processing service server object extension. It is built
    /// by Construct, bracketed per use by Activate and Deactivate, and ended by Shutdown.
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FCanCreate)]
    [System.Runtime.InteropServices.Guid("41E1075D-43BC-4101-97BC-8E25EE8F0E48")]
    [System.Runtime.InteropServices.ClassInterface(System.Runtime.InteropServices.ClassInterfaceType.None)]
    public class WPSServerClass : WPSServer, ESRI.ArcGIS.Server.IServerObjectExtension, ESRI.ArcGIS.esriSystem.IObjectConstruct, ESRI.ArcGIS.esriSystem.IObjectActivate, IWPSServer, ESRI.ArcGIS.esriSystem.IWebRequestHandler {
        /// <summary>
        /// Init receives the server object helper.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Init([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.Server.IServerObjectHelper pSOH);

        /// <summary>
        /// Shutdown ends the extension's life begun by Init.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Shutdown();

        /// <summary>
        /// The construction properties arrive as an IPropertySet.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Construct([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet props);

        /// <summary>
        /// Activate and Deactivate come from IObjectActivate.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Activate();

        /// <summary>
        /// Deactivate pairs with Activate.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Deactivate();

        /// <summary>
        /// The request is a BStr and the result is a BStr. The verb is given by the esriWPSHttpVerb
        /// enumeration.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
        public virtual extern string GetData([System.Runtime.InteropServices.In] esriWPSHttpVerb httpVerb, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string request);

        /// <summary>
        /// The parameter name and value are both BStrs.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetParameter([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Name, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Value);

        /// <summary>
        /// Five BStr inputs come first, then two out values: the content type string and the
        /// response data type. The body is returned as a byte array, so a caller reads all three to
        /// interpret a response.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern byte[] HandleStringWebRequest([System.Runtime.InteropServices.In] ESRI.ArcGIS.esriSystem.esriHttpMethod httpMethod, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string requestURL, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string queryString, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string Capabilities, [System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string requestData, [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] out string responseContentType, out ESRI.ArcGIS.esriSystem.esriWebResponseDataType respDataType);
    }

    /// <summary>
    /// Identifies the mode of execution
    /// </summary>
    [System.Runtime.InteropServices.Guid("5573938D-A9A9-4B80-B816-787202097AE2")]
    public enum esriExecutionType {
        // Executes asynchronously
        esriExecutionTypeAsynchronous = 1,
        // Executes synchronously
        esriExecutionTypeSynchronous = 2,
    }

    /// <summary>
    /// Values for determining extent name.
    /// </summary>
    [System.Runtime.InteropServices.Guid("763E3d87-0BF8-4EAE-8EE9-C8464E30D378")]
    public enum esriGPExtentEnum {
        // Extent information is unknown
        esriGPExtentUnknown = 0,
        // Extent information is the union
        esriGPExtentMaxOf = 1,
        // Extent information is the intersection
        esriGPExtentMinOf = 2,
        // Extent information is a specified value
        esriGPExtentValue = 3,
    }

    /// <summary>
    /// Values for determining how schema information of the inputs are used to determine schema for the output.
    /// </summary>
    [System.Runtime.InteropServices.Guid("AEFE69A0-3BB9-42BD-9FAB-C6E0CC31707C")]
    public enum esriGPFieldMappingMode {
        // Field mapping does not affect the Schema
        esriGPFieldMappingDefault = 0,
        // Combine multiple input schema to create one output schema
        esriGPFieldMappingMerge = 1,
        // Combine multiple input schema with the first schema to create one output schema
        esriGPFieldMappingAppend = 2,
        // Combines two input schema into one output schema based on FieldMap Properties
        esriGPFieldMappingJoin = 3,
        // Schema is determined by an input and updated by operation
        esriGPFieldMappingTransfer = 4,
    }

    /// <summary>
    /// Where the parameter fits in the tool
    /// </summary>
    [System.Runtime.InteropServices.Guid("B3639B6D-1EB8-48E1-B8B9-5374103568FE")]
    public enum esriGPParameterDirection {
        // For a data element that is an input to a tool
        esriGPParameterDirectionInput = 0,
        // For a data element that is the output of a tool
        esriGPParameterDirectionOutput = 1,
    }

    /// <summary>
    /// Required Level of the tool
    /// </summary>
    [System.Runtime.InteropServices.Guid("52A24C62-2297-45AD-A5FB-4EE998CA8317")]
    public enum esriGPParameterType {
        // Parameter is required
        esriGPParameterTypeRequired = 0,
        // Parameter is optional
        esriGPParameterTypeOptional = 1,
        // Parameter's value is completely determined from the values of other parameters, thus can never modify by the user.
        esriGPParameterTypeDerived = 2,
    }

    /// <summary>
    /// Values that indicate how the SpatialAnalyst could remap the inputs
    /// </summary>
    [System.Runtime.InteropServices.Guid("1B9D175A-A95D-4F16-8F3B-F51B95C41CC4")]
    public enum esriGPSARemapTypeEnum {
        // the value of the field can be interperated as a number. 
        esriGPSARemapNumber = 1,
        // the value of the field can be interperated as a string. May not be repesented by the Spatial Analyst Remap Table
        esriGPSARemapString = 2,
        // the value of the field is not a valid value. 
        esriGPSARemapNone = 3,
    }

    /// <summary>
    /// Values for determining cell size name.
    /// </summary>
    [System.Runtime.InteropServices.Guid("31882211-055B-4603-9C9C-BC4EEC5FF4CD")]
    public enum esriGPSchemaCellSizeType {
        // Unitialized value
        esriGPSchemaCellSizeUnset = -1,
        // Cellsize will be determined from first dependent input
        esriGPSchemaCellSizeFirstDependency = 0,
        // Minimum cell size of inputs will be used.
        esriGPSchemaCellSizeMin = 1,
        // Maximum cell size of inputs will be used.
        esriGPSchemaCellSizeMax = 2,
        // Cellsize will be the current environment settings
        esriGPSchemaCellSizeEnvironment = 3,
        // Cellsize value is as specified by a tool
        esriGPSchemaCellSizeAsSpecified = 4,
    }

    /// <summary>
    /// Values for determining extent name.
    /// </summary>
    [System.Runtime.InteropServices.Guid("1D6269F5-6F63-4AE8-A7F6-7E24FDE06D01")]
    public enum esriGPSchemaExtentType {
        // Extent value is not set yet
        esriGPSchemaExtentUnset = -1,
        // Extent information will come from the first dependant raster or feature input
        esriGPSchemaExtentFirstDependency = 0,
        // Extent information is the intersection of all inputs
        esriGPSchemaExtentIntersection = 1,
        // Extent information is the union of all inputs
        esriGPSchemaExtentUnion = 2,
        // Extent information is the current environment extent
        esriGPSchemaExtentEnvironment = 3,
        // Extent information is as specified by the tool
        esriGPSchemaExtentAsSpecified = 4,
    }

    /// <summary>
    /// Values for determining feature schema name. Feature type is the  GeometryType.
    /// </summary>
    [System.Runtime.InteropServices.Guid("7C0689FA-A24D-4AD8-B167-D2BFBDC74D13")]
    public enum esriGPSchemaFeatureType {
        // Uninitialized feature type
        esriGPSchemaFeatureUnset = -1,
        // Feature type will be the same as the first input
        esriGPSchemaFeatureFirstDependency = 0,
        // Feature type will be specified by the tool.
        esriGPSchemaFeatureAsSpecified = 1,
        // Feature type is unknown
        esriGPSchemaFeatureUnknown = 2,
    }

    /// <summary>
    /// Values for determining field schema name
    /// </summary>
    [System.Runtime.InteropServices.Guid("5CC27B8D-BFCD-4087-B1EE-1A4C378E200D")]
    public enum esriGPSchemaFieldsType {
        // Field schema information is uninitialized
        esriGPSchemaFieldsUnset = -1,
        // Field schema information are to be completely determined from the first dependent input
        esriGPSchemaFieldsFirstDependency = 0,
        // Field schema information is created using an function signature that matches fields from first dependent input and adds any FID fields from any other inputs
        esriGPSchemaFieldsFirstDependencyFIDs = 1,
        // Field schema information is created using a function signature same as the union function
        esriGPSchemaFieldsAll = 2,
        // Field schema information is created using a function signature that conbines all the Fields of tables while removing  the OIDs
        esriGPSchemaFieldsAllNoFIDs = 3,
        // Field schema information is created using a function that only utilizes the OIDs of the tables
        esriGPSchemaFieldsAllFIDsOnly = 4,
        // Field schema information is none
        esriGPSchemaFieldsNone = 5,
    }

    /// <summary>
    /// Values for determining geometry type of the output schema.
    /// </summary>
    [System.Runtime.InteropServices.Guid("7965A283-C0DA-4C9A-97A3-1534BAFE17CC")]
    public enum esriGPSchemaGeometryType {
        // Unset Value for GeometryType
        esriGPSchemaGeometryUnset = -1,
        // GeometryType of first dependent input will be used.
        esriGPSchemaGeometryFirstDependency = 0,
        // Least capable GeometryType of all inputs will be used. e.g. if Polygon and Point are input, then Point will be the output
        esriGPSchemaGeometryMin = 1,
        // Most capable GeometryType of all inputs will be used. e.g. if line and point are inputs, then line will be the output.
        esriGPSchemaGeometryMax = 2,
        // GeometryType will be as specified by tool
        esriGPSchemaGeometryAsSpecified = 3,
        // GeometryType is not known.
        esriGPSchemaGeometryUnknown = 4,
    }

    /// <summary>
    /// Values for determining raster format name.
    /// </summary>
    [System.Runtime.InteropServices.Guid("E9E6106B-84C0-4166-BB31-67603F4E73F9")]
    public enum esriGPSchemaRasterFormatType {
        // Raster format type equivelant for IMAGINE EMPTY Image
        esriGPSchemaRasterFormatIMG = 0,
        // Raster format type equivelant for GRID EMPTY Image
        esriGPSchemaRasterFormatGRID = 1,
        // Raster format type equivelant for CRF
        esriGPSchemaRasterFormatCRF = 2,
    }

    /// <summary>
    /// Values for determining type of raster that is output.
    /// </summary>
    [System.Runtime.InteropServices.Guid("B4FE2743-8C9A-47CC-BCF7-E41F9831F838")]
    public enum esriGPSchemaRasterType {
        // Raster type is unset
        esriGPSchemaRasterUnset = -1,
        // Raster type will be of the first dependent input
        esriGPSchemaRasterFirstDependency = 0,
        // Least type of all inputs will be used.
        esriGPSchemaRasterMin = 1,
        // Most type of all inputs will be used.
        esriGPSchemaRasterMax = 2,
        // Output raster type is integer
        esriGPSchemaRasterInteger = 3,
        // Output raster type is floating point
        esriGPSchemaRasterFloat = 4,
    }
}
