namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Methods associated with frequency statistics computation
    /// </summary>
    /// <remarks>
    /// To compute frequency statistics, use the Compute method of the	IGenerateStatistics interface.
    /// </remarks>
    /// <remarks>
    /// To create frequency calculations automatically, use the ComputeAutoFrequencyIntervals method.
    /// </remarks>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("B9C4358B-78B8-11D2-AE60-080009EC732A")]
    public interface IFrequencyStatistics {
        
        /// <summary>
        /// Compute the number of frequency intervals and their preset boundaries based on 
        /// the total number of values.
        /// </summary>
        /// <remarks>
        /// Based on total number of values added (NumValues), this method computes the number of frequency intervals 
        /// for a "reasonably" spaced frequency representation of the data. Then this method computes the preset 
        /// boundaries of the frequency histogram.
        /// </remarks>
        /// <remarks>
        /// The FinalCompute method is used to complete the frequency computation calculation; It can be invoked only 
        /// after the ComputeAutoFrequencyIntervals method has been called.
        /// </remarks>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void ComputeAutoFrequencyIntervals();
    }
}
