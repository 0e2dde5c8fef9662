/*
 * Declares a COM interface, matched by its GUID, whose single member lets managed code hand an
 * interval value to the native range object.
 */
namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Extends the IIntervalRange interface.
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("29697055-D00B-45AB-91BF-1543D4438086")]
    public interface IIntervalRange2 {
        
        /// <summary>
        /// The interval count of the range.
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678272)]
        double IntervalRange {
            // Only a setter is declared, so the value can be written but never read back through
            // this interface. The double is passed in by value.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
    }
}
