#pragma warning disable 1591

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    /// <summary>
    ///                Circular layout output tailors report results of circular layouts. 
    /// </summary>
    [System.Runtime.InteropServices.ComImport]
    [System.Runtime.InteropServices.TypeLibType(System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable)]
    [System.Runtime.InteropServices.Guid("D0EE0240-08F4-47A6-9902-5D0E007F0BD5")]
    public interface ITSCircularLayoutOutputTailor : ITSObject
    {
        /// <summary>
        ///                Returns the QI of an object. 
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610743808)]
        int ID { [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [System.Runtime.InteropServices.DispId(1610743808)]
            get; }

        /// <summary>
        ///                Returns the number of the cluster the node was placed in. 
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [System.Runtime.InteropServices.DispId(1610809344)]
        int clusterNumber([System.Runtime.InteropServices.In] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.JTX.SoldeTro.ITSDNode node);
    }
}

#pragma warning restore 1591
