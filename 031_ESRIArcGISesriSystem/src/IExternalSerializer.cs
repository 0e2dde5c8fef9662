namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Provides ability to write an external object to a property set.  This interface is used
    /// primarily to persist data that can not be directly written to a property set.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("E760E960-F144-4B30-930B-5F8056E4E305")]
    public interface IExternalSerializer {
        
        /// <summary>
        /// Writes the object to the property set.
        /// </summary>
        /// <param name="pUnk">The object being serialized</param>
        /// <param name="pProps">The property set the object data is saved to</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void WriteObject([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)] object pUnk, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet pProps);
    }
}
