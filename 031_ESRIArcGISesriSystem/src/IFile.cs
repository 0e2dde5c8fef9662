namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Provides access to members that represents a file.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("381D1AA2-C06F-11D2-9F82-00C04F8ED211")]
    public interface IFile {
        
        /// <summary>
        /// Opens a file.
        /// </summary>
        /// <param name="FileName">The file to open.</param>
        /// <param name="permission">File access and permissions.</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Open([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)] string FileName, [System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem.esriFilePermission permission);
    }
}
