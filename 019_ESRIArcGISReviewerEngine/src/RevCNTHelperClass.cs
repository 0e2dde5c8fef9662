namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;


    /// <summary>
    /// Performs the core validation logic for determining CNT errors.
    /// </summary>
    [Guid("4FB840B7-F68B-48B2-9DD5-9C8147F359C0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class RevCNTHelperClass : RevCNTHelper, IRevCNTHelper, IPersist, IPersistStream, IXMLSerialize, IClone {
        /// <summary>
        /// Initializes the environment properties of the Can Not Intersect relationship.
        /// </summary>
        /// <param name="ipRow">An instance of the Can Not Intersect object from a Can Not Intersect Collection editor grid.</param>
        /// <param name="ErrorTable">Specifies the name of the error table that errors are to be logged into.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize([In, MarshalAs(UnmanagedType.Interface)] IRow ipRow, [In, MarshalAs(UnmanagedType.Interface)] ITable ErrorTable);

        /// <summary>
        /// Performs the unique spatial join operation on feature classes and subtypes within the Can Not Intersect Collection.
        /// </summary>
        /// <param name="ipUnknown">ipUnknown An instance of IUnknown that contains the ReviewerSession info</param>
        /// <returns>RevCNTErrorPairCollection</returns>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public virtual extern object Run([In, MarshalAs(UnmanagedType.IUnknown)] object ipUnknown);

        /// <summary>
        /// Initializes the environment properties of the Can Not Intersect relationship.
        /// </summary>
        /// <param name="ipCheckConfig">Specifies the input IRevCheckConfig config object to initialize from.</param>
        /// <param name="ipEnvProperties">Specifies the input IPropertySet that contains properties to initialize from.</param>
        /// <param name="ipAppHook">Specifies the input application handle which may be null.</param>
        /// <param name="ipProcErrors">Specifies the input error collection in which processing errors are placed.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Initialize2([In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig ipCheckConfig, [In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipEnvProperties, [In, MarshalAs(UnmanagedType.IDispatch)] object ipAppHook, [In, MarshalAs(UnmanagedType.Interface)] IPLTSProcessingErrorCollection ipProcErrors);
        /// <summary>
        /// Class identifier of this native helper, reported through IPersist so that a saved helper
        /// can be matched back to its class on load.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        /// <summary>
        /// The IPersistStream version of GetClassID is implemented explicitly and can only be
        /// called through an IPersistStream reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void ESRI.ArcGIS.esriSystem.IPersistStream.GetClassID(out System.Guid pClassID);
        /// <summary>
        /// The native dirty check reports its state as a COM result and gives no return value, so
        /// it cannot be read as a flag here.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// The fClearDirty flag is an int, not a bool; zero keeps the helper marked dirty after the
        /// stream has been written.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// Reports the largest number of bytes Save may write, as an unsigned 64-bit value, so the
        /// caller can size the stream beforehand.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        /// <summary>
        /// Writes the helper's state as XML, as an alternative to the binary stream used by Save
        /// and Load.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Returns a new helper built by the native code, typed as IClone, so callers must cast it
        /// to IRevCNTHelper before calling Initialize or Run.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        /// <summary>
        /// Copies state from src into this helper; src is expected to be a helper of the same kind.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        /// <summary>
        /// IsEqual compares the two helpers' contents, while IsIdentical asks whether both
        /// references point to the same native object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
