namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Methods for statistics computation.
    /// </summary>
    /// <remarks>
    /// To create frequency boundaries based on the number of values in the time series, 
    /// refer to intrf ICreateFrequencyIntervals.
    /// </remarks>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("B9C43589-78B8-11D2-AE60-080009EC732A")]
    public interface IGenerateStatistics {
        
        /// <summary>
        /// Clears computed statistics and prepares to compute another set statistics.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Reset([System.Runtime.InteropServices.In()] bool SimpleStats);
        
        /// <summary>
        /// Adds a value which will be utilized in creating some statistical measure.
        /// </summary>
        /// <param name="Value">
        /// Value being submitted for creation of statistical measure.
        /// </param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void AddValue([System.Runtime.InteropServices.In()] double Value);
        
        /// <summary>
        /// Computes the statistics for the values sent to this object.
        /// </summary>
        /// <remarks>
        /// To recompute the statistics with the same set of values (time series), use the Reset method.
        /// </remarks>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FinalCompute();
    }
}
