namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Provides the ability to write an external object to a property set.  This interface is used
    /// primarily to persist data that can not be directly written to a property set.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("09134DE8-4147-4564-82BD-6CC18414C389")]
    public interface IExternalDeserializer {
        
        /// <summary>
        /// Returns the object serialized in the property set.
        /// </summary>
        /// <param name="riid">interface IID you'd like back</param>
        /// <param name="pProps">The property set the object data is saved to</param>
        /// <returns>IUnknown*</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.IUnknown)]
        object ReadObject([System.Runtime.InteropServices.In()] System.Guid riid, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IPropertySet pProps);
    }
}
