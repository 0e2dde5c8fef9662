namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Sets accelerators.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("35D9879A-DB68-4A2F-87CC-7206F0060B71")]
    public interface IExtensionAccelerators {
        
        /// <summary>
        /// Creates accelerators.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CreateAccelerators();
    }
}
