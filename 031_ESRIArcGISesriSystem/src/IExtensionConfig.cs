/*
 * Declares a COM interface, matched to the native object by its GUID, for reading an extension's
 * product name and description and for reading or changing its state. The runtime sends each
 * accessor through the IUnknown vtable, so the members must stay in their declared order.
 */
namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Allows ArcGIS extension configuration.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("12A4C258-CC9D-4CA7-9F29-79DED88DD45F")]
    public interface IExtensionConfig {
        
        /// <summary>
        /// The name of the product to which this extension applies.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678272)]
        string ProductName {
            // InternalCall leaves the getter without a managed body. The native BSTR is marshaled
            // into a managed string.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// The description of the extension - will appear in the 
        /// manage extensions dialog.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678273)]
        string Description {
            // No setter is declared, so the description cannot be changed through this interface.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// State of the extension.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678274)]
        ESRI.ArcGIS.esriSystem.esriExtensionState State {
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The getter and setter take separate vtable slots. The enum value is passed in only.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
    }
}
