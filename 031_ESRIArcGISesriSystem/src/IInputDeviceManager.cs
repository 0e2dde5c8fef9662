namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Provides access to an input device manager.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("52620D38-E275-4725-A976-65BCDD2C93FD")]
    public interface IInputDeviceManager {
        
        /// <summary>
        /// Starts the input device manager.
        /// </summary>
        /// <param name="initializationData">
        /// IApplication.
        /// </param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void StartupDevices([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object initializationData);
        
        /// <summary>
        /// Closes the input device manager.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ShutdownDevices();
        
        /// <summary>
        /// Adds a device.
        /// </summary>
        /// <param name="pDeviceCLSID">
        /// The device CLSID.
        /// </param>
        /// <param name="initializationData">
        /// Containing information about the devices initialization.
        /// </param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddDevice([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.UID pDeviceCLSID, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] ref object initializationData);
        
        /// <summary>
        /// Gets a device CLSID.
        /// </summary>
        /// <param name="Index">
        /// An index providing access to the cached devices.
        /// </param>
        /// <returns>
        /// The device CLSID.
        /// </returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.CompilerServices.SpecialNameAttribute()]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.UID get_DeviceCLSID([System.Runtime.InteropServices.In()] int Index);
        
        /// <summary>
        /// Finds a device.
        /// </summary>
        /// <param name="nameOrID">A string or UID containing the name or CLSID of the device.</param>
        /// <returns>
        /// The desired device, NULL if no device is found.
        /// </returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
        ESRI.ArcGIS.esriSystem.IExtension FindDevice([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Struct)] object nameOrID);
    }
}
