namespace ESRI.ArcGIS.esriSystem {
    
    
    /// <summary>
    /// Interface for compressing and uncompressing images using a JPEG algorithm
    /// </summary>
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    [System.Runtime.InteropServices.GuidAttribute("650FC137-7869-4414-A511-F7E176D3301E")]
    public interface IGlobeCompression {
        
        /// <summary>
        /// Init DLL; Insures globe is initialized
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void InitGlobeCompression();
        
        /// <summary>
        /// Cleanup code; Shutdown globe
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void EndGlobeCompression();
        
        /// <summary>
        /// Compresses an RGB image into a JPEG image.
        /// </summary>
        /// <param name="inputSize">[in] length of srcData</param>
        /// <param name="pSrcData">[in] image buffer formatted width x height x RGB</param>
        /// <param name="quality">[in] 0 (worst) to 80 (standard) to 100 (best </param>
        /// <param name="pOutputSize">[out] length of destData</param>
        /// <param name="pDestData">[out] JPEG compressed stream</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GlobeToJPEG([System.Runtime.InteropServices.In()] int inputSize, [System.Runtime.InteropServices.In()] ref byte pSrcData, [System.Runtime.InteropServices.In()] int quality, out int pOutputSize, out byte pDestData);
        
        /// <summary>
        /// Decompresses a JPEG image into a RGB image.
        /// </summary>
        /// <param name="inputSize">[in] length of srcData</param>
        /// <param name="pSrcData">[in] JPEG compressed stream</param>
        /// <param name="use5551">[in] use 5:5:5:1 (1 bit for alpha NA)</param>
        /// <param name="pOutputSize">[out] length of destData</param>
        /// <param name="pDestData">[out] image buffer formatted width x height x RGBA unsigned char</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void GlobeFromJPEG([System.Runtime.InteropServices.In()] int inputSize, [System.Runtime.InteropServices.In()] ref byte pSrcData, [System.Runtime.InteropServices.In()] bool use5551, out int pOutputSize, out byte pDestData);
    }
}
