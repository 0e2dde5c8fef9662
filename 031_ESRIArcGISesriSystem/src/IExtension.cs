namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Required interface for ArcMap/ArcMoMap standalone and extension components
    /// This is interface valid in ArcGIS Desktop.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("7F657EC9-DBF1-11D2-9F2F-00C04F6BC69E")]
    public interface IExtension {
        
        /// <summary>
        /// Returns extension name.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678272)]
        string Name {
            // InternalCall marks this getter as having no managed body; the call is routed through
            // COM interop, so the attribute must stay or the runtime cannot bind it. The BStr
            // return means the string crosses as a COM BSTR, which the marshaler frees after
            // converting it.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Initializes extension.
        /// </summary>
        /// <param name="initializationData">
        /// Contains extension initialization data (such as the user property set). 
        /// For ArcInfo and ArcView, - supported type is IApplication. In ArcMoMap IHook is passed in.
        /// </param>
        /// <remarks>
        /// Startup parameters are same as the parameters sent to the Visual Basic Add-in object.
        /// When an extension is loaded by the ExtensionManager, its Startup method is called.
        /// Upon invocation, the extension should bind all events from the critical components of the 
        /// application you will be interested in, as well as doing any required initialization. 
        /// In the case of 3rd party extensions (ie those that weren't shipped by ESRI), 
        /// initializationData will be an IApplication; and ArcMoMap-specific extensions will be handed an IHook.
        /// </remarks>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Startup([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object initializationData);
        
        /// <summary>
        /// Tells interface to shutdown.
        /// </summary>
        /// <remarks>
        /// Called just prior to an extension being released by the ExtensionManager. 
        /// The application may very well release its reference to the extension after that. 
        /// Note that since the application is essentially exiting, some containing components may already be released. 
        /// Therefore, applications should guard against release containing component references in the Shutdown method.
        /// </remarks>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Shutdown();
    }
}
