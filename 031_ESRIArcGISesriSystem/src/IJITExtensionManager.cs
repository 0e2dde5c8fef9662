namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Provides access to members that configure a just in time extension manager.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("0E3B4663-4CA5-4638-AA4A-7D89878209E5")]
    public interface IJITExtensionManager {
        
        /// <summary>
        /// Indicates if an extension is loaded.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsLoaded([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID pID);
        
        /// <summary>
        /// Removes an extension from an extension manager.
        /// </summary>
        /// <param name="pExtension">
        /// IExtension that is to be removed.
        /// </param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoveExtension([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IExtension pExtension);
        
        /// <summary>
        /// Inserts an extension in the extension manager collection.
        /// </summary>
        /// <remarks>
        /// This is primarily used by OLE forms that have nested applications.
        /// The extension is called after the IApplication of the collection has been supplied
        /// </remarks>
        /// <param name="pExtCLSID">
        /// UID object containing the extension name or ID.
        /// </param>
        /// <param name="pExtension">
        /// The extension.
        /// </param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void InsertExtension([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID pExtCLSID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IExtension pExtension);
        
        /// <summary>
        /// Property indicating if an extension is enabled.
        /// </summary>
        /// <param name="pExtCLSID">
        /// UID object containg the extension name or ID
        /// </param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool IsExtensionEnabled([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID pExtCLSID);
    }
}
