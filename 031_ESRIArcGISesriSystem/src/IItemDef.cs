namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Provides access to members that set and retrieve the identifier and subtype of an item. 
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("857336BF-E12B-11D1-9495-080009EEBECB")]
    public interface IItemDef {
        
        /// <summary>
        /// The identifier of the item.
        /// </summary>
        /// <value>
        /// Indicates a valid path representing an item in the GeoDatabase	
        /// </value>
        [System.Runtime.InteropServices.DispIdAttribute(1610678272)]
        string ID {
            // Write-only: the ID can be set but not read here. It is passed in as a BSTR, so a
            // null string reaches the native side as a null BSTR.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            [param: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            set;
        }
        
        /// <summary>
        /// Sets a Boolean value indicating whether preceding and following Item IDs are 
        /// part of the same logical group.
        /// </summary>
        /// <value>
        /// Boolean value indicating whether preceding and following Item IDs are part of the same logical group.
        /// </value>
        [System.Runtime.InteropServices.DispIdAttribute(1610678273)]
        bool Group {
            // Write-only flag with no getter. Callers cannot query back whether an item was
            // grouped through this interface.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// The subtype of the identified geodatabase item.
        /// </summary>
        /// <value>
        /// The subtype of the identified geodatabase item.
        /// </value>
        [System.Runtime.InteropServices.DispIdAttribute(1610678274)]
        int SubType {
            // Write-only subtype with no getter. The dispatch IDs of ID, Group and SubType run in
            // declaration order, so the order must stay fixed.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
    }
}
