/*
 * Declares a dual COM interface whose single run method passes an input and an output data object
 * to a COM object and returns its ITSServiceErrorCode.
 */
namespace ESRI.ArcGIS.JTX.SoldeTro {
    [System.Runtime.InteropServices.ComImport(), System.Runtime.InteropServices.Guid("DBA6B615-D878-4A3E-9FD3-754CC030772B"), System.Runtime.InteropServices.TypeLibType((System.Int16) (System.Runtime.InteropServices.TypeLibTypeFlags.FDual | System.Runtime.InteropServices.TypeLibTypeFlags.FDispatchable))]
    public interface ITSLayoutProxy : ITSServiceProxy
    {
        [System.Runtime.InteropServices.DispId(1610743808)]
        int ID { get; }
        /// <summary>
        /// The enum is the method's return value, separate from the HRESULT. A failing HRESULT
        /// throws, while a call that does not throw can still return any error code, so callers
        /// must check both.
        /// </summary>
        [System.Runtime.InteropServices.DispId(1610874880)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSServiceErrorCode run([System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSServiceInputData inputData, [System.Runtime.InteropServices.In, System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ITSServiceOutputData outputData);
    }

}
