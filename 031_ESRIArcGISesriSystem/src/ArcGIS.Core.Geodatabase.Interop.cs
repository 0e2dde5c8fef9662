namespace ESRI.ArcGIS.esriSystem {
    using System;
    using System.Runtime.InteropServices;
    
    
    /// <summary>
    /// Interface IServerUserInfo
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("DCEE6BD6-395A-49AB-AE32-0559125C1DAF")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface IServerUserInfo {
        
        /// <summary>
        /// Property Name
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678272)]
        string Name {
            // The getter's BStr marshaling copies the native string into a managed string and
            // frees the native one, so callers never handle the native string. Because the
            // interface is IUnknown-based, calls go through vtable slots in declaration order, so
            // Name must stay before Roles.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.BStr)]
            get;
        }
        
        /// <summary>
        /// Property Roles
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678273)]
        IEnumBSTR Roles {
            // The roles come back as a COM interface wrapped in a runtime-callable wrapper. Each
            // call to this getter gets a new enumerator from the native side, so callers who
            // enumerate twice should read Roles again or reset the enumerator rather than assume
            // it restarts. Release the wrapper when finished if native resources must be freed
            // promptly.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [return: System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)]
            get;
        }
    }
    
    /// <summary>
    /// Interface IStream
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("0000000C-0000-0000-C000-000000000046")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface IStream : ESRI.ArcGIS.esriSystem.ISequentialStream {
        
        /// <summary>
        /// Function RemoteRead
        /// </summary>
        /// <param name="cb">Class from System.UInt32</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoteRead(out byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbRead);
        
        /// <summary>
        /// Function RemoteWrite
        /// </summary>
        /// <param name="cb">Class from System.UInt32</param>
        /// <param name="pcbWritten">Class from System.UInt32</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoteWrite([System.Runtime.InteropServices.In()] ref byte pv, [System.Runtime.InteropServices.In()] uint cb, out uint pcbWritten);
        
        /// <summary>
        /// Function RemoteSeek
        /// </summary>
        /// <param name="dlibMove">Class from ESRI.ArcGIS.esriSystem._LARGE_INTEGER</param>
        /// <param name="dwOrigin">Class from System.UInt32</param>
        /// <param name="plibNewPosition">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoteSeek([System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem._LARGE_INTEGER dlibMove, [System.Runtime.InteropServices.In()] uint dwOrigin, out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER plibNewPosition);
        
        /// <summary>
        /// Function SetSize
        /// </summary>
        /// <param name="libNewSize">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void SetSize([System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem._ULARGE_INTEGER libNewSize);
        
        /// <summary>
        /// Function RemoteCopyTo
        /// </summary>
        /// <param name="pstm">Class from ESRI.ArcGIS.esriSystem.IStream</param>
        /// <param name="cb">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        /// <param name="pcbRead">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        /// <param name="pcbWritten">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void RemoteCopyTo([System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IStream pstm, [System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem._ULARGE_INTEGER cb, out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbRead, out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbWritten);
        
        /// <summary>
        /// Function Commit
        /// </summary>
        /// <param name="grfCommitFlags">Class from System.UInt32</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Commit([System.Runtime.InteropServices.In()] uint grfCommitFlags);
        
        /// <summary>
        /// Function Revert
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Revert();
        
        /// <summary>
        /// Function LockRegion
        /// </summary>
        /// <param name="libOffset">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        /// <param name="cb">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        /// <param name="dwLockType">Class from System.UInt32</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void LockRegion([System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem._ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem._ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        /// <summary>
        /// Function UnlockRegion
        /// </summary>
        /// <param name="libOffset">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        /// <param name="cb">Class from ESRI.ArcGIS.esriSystem._ULARGE_INTEGER</param>
        /// <param name="dwLockType">Class from System.UInt32</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void UnlockRegion([System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem._ULARGE_INTEGER libOffset, [System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem._ULARGE_INTEGER cb, [System.Runtime.InteropServices.In()] uint dwLockType);
        
        /// <summary>
        /// Function Stat
        /// </summary>
        /// <param name="pstatstg">Class from ESRI.ArcGIS.esriSystem.tagSTATSTG</param>
        /// <param name="grfStatFlag">Class from System.UInt32</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Stat(out ESRI.ArcGIS.esriSystem.tagSTATSTG pstatstg, [System.Runtime.InteropServices.In()] uint grfStatFlag);
        
        /// <summary>
        /// Function Clone
        /// </summary>
        /// <param name="ppstm">Class from ESRI.ArcGIS.esriSystem.IStream</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Clone([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] out ESRI.ArcGIS.esriSystem.IStream ppstm);
    }
    
    /// <summary>
    /// ESRI.ArcGIS.esriSystem.ISupportErrorInfo
    /// </summary>
    [System.Runtime.InteropServices.GuidAttribute("DF0B3D60-548F-101B-8E65-08002B2BD119")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface ISupportErrorInfo {
        
        /// <summary>
        /// Function InterfaceSupportsErrorInfo
        /// </summary>
        /// <param name="riid">Class from System.Guid</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void InterfaceSupportsErrorInfo([System.Runtime.InteropServices.In()] ref System.Guid riid);
    }
    
    /// <summary>
    /// Interface ISystemBridge
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("848E0E84-E280-4883-BA8C-320864C3D42E")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface ISystemBridge {
        
        /// <summary>
        /// Function Classify
        /// </summary>
        /// <param name="pClassify">Class from ESRI.ArcGIS.esriSystem.IClassifyGEN</param>
        /// <param name="doubleArrayValues">Class from System.Array</param>
        /// <param name="longArrayFrequencies">Class from System.Array</param>
        /// <param name="numClasses">Class from System.Int32</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void Classify([System.Runtime.InteropServices.MarshalAs(System.Runtime.InteropServices.UnmanagedType.Interface)] ESRI.ArcGIS.esriSystem.IClassifyGEN pClassify, [System.Runtime.InteropServices.In()] ref double[] doubleArrayValues, [System.Runtime.InteropServices.In()] ref int[] longArrayFrequencies, [System.Runtime.InteropServices.In()] [System.Runtime.InteropServices.Out()] ref int numClasses);
    }
    
    /// <summary>
    /// Interface ITestConnection
    /// </summary>
    [System.Runtime.InteropServices.TypeLibTypeAttribute(System.Runtime.InteropServices.TypeLibTypeFlags.FOleAutomation)]
    [System.Runtime.InteropServices.GuidAttribute("6B61D022-CAE6-41A9-BD13-6DAC82CFFEFD")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface ITestConnection {

        /// <summary>
        /// Function TestConnection
        /// </summary>
        /// <returns>Class from System.Boolean</returns>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        bool TestConnection();
    }
    
    /// <summary>
    /// Interface ITextureCompression
    /// </summary>
    [System.Runtime.InteropServices.ComConversionLossAttribute()]
    [System.Runtime.InteropServices.GuidAttribute("B5F3860A-FCE1-4E71-8F12-BC5C6BB0F280")]
    [System.Runtime.InteropServices.ComImportAttribute()]
    [System.Runtime.InteropServices.InterfaceTypeAttribute(System.Runtime.InteropServices.ComInterfaceType.InterfaceIsIUnknown)]
    public interface ITextureCompression {
        
        /// <summary>
        /// Function CompressTexture
        /// </summary>
        /// <param name="type">Class from ESRI.ArcGIS.esriSystem.esriTextureCompressionType</param>
        /// <param name="Width">Class from System.Int32</param>
        /// <param name="height">Class from System.Int32</param>
        /// <param name="channels">Class from System.Int32</param>
        /// <param name="pInData">Class from System.Byte</param>
        /// <param name="pByteCount">Class from System.Int32</param>
        /// <param name="ppOutBuff">Class from System.IntPtr</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void CompressTexture([System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem.esriTextureCompressionType type, [System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int height, [System.Runtime.InteropServices.In()] int channels, [System.Runtime.InteropServices.In()] ref byte pInData, out int pByteCount, [System.Runtime.InteropServices.Out()] System.IntPtr ppOutBuff);
        
        /// <summary>
        /// Function UnCompressTexture
        /// </summary>
        /// <param name="type">Class from ESRI.ArcGIS.esriSystem.esriTextureCompressionType</param>
        /// <param name="Width">Class from System.Int32</param>
        /// <param name="height">Class from System.Int32</param>
        /// <param name="channels">Class from System.Int32</param>
        /// <param name="Size">Class from System.Int32</param>
        /// <param name="pInData">Class from System.Byte</param>
        /// <param name="pOutBuff">Class from System.Byte</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void UnCompressTexture([System.Runtime.InteropServices.In()] ESRI.ArcGIS.esriSystem.esriTextureCompressionType type, [System.Runtime.InteropServices.In()] int Width, [System.Runtime.InteropServices.In()] int height, [System.Runtime.InteropServices.In()] int channels, [System.Runtime.InteropServices.In()] int Size, [System.Runtime.InteropServices.In()] ref byte pInData, out byte pOutBuff);
        
        /// <summary>
        /// Property CompressionQuality
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678274)]
        int CompressionQuality {
            // CompressionQuality's getter and setter take two consecutive vtable slots after
            // UnCompressTexture, getter first. Moving either accessor, or adding a member above
            // them, shifts the slots of FreeCompressData and BSQ, and their calls would reach the
            // wrong native method.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter passes the value in by value. This declaration sets no range for it, so
            // any bounds check happens on the native side. An out-of-range value shows up only as
            // a failure result turned into an exception, not as a managed argument error.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
        
        /// <summary>
        /// Function FreeCompressData
        /// </summary>
        /// <param name="pInData">Class from System.Byte</param>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        void FreeCompressData([System.Runtime.InteropServices.In()] ref byte pInData);
        
        /// <summary>
        /// Property BSQ
        /// </summary>
        [System.Runtime.InteropServices.DispIdAttribute(1610678277)]
        bool BSQ {
            // With COM interop defaults, this bool is marshaled as a VARIANT_BOOL. True maps to -1
            // and false to 0, and any nonzero native value reads as true. Adding a different
            // MarshalAs here would change the size of the native value and break the call.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            get;
            // The setter comes right after the getter in the vtable, so the two accessors must
            // stay in this order. The setter sends true as -1 in the same VARIANT_BOOL form the
            // getter reads.
            [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
            [param: System.Runtime.InteropServices.In()]
            set;
        }
    }
}
