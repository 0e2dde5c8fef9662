namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Represents a manager of standard and custom extensions.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("05C71634-D9D5-4D6F-B68E-D7661142FA06")]
    public interface IExtensionManager {
        
        /// <summary>
        /// The CLSID of the extension at the specified index.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.UID get_ExtensionCLSID([System.Runtime.InteropServices.In()] int Index);
        
        /// <summary>
        /// Finds extensions installed on this machine.
        /// </summary>
        /// <param name="nameOrID">
        /// Can be a BSTR containing extension Name or a UID containing CLSID or IID.
        /// </param>
        /// <returns>
        /// The desired extension, NULL if extension not found.
        /// </returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IExtension FindExtension([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object nameOrID);
    }
}
