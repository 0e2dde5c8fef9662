namespace ESRI.ArcGIS.ReviewerEngine {
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.esriSystem;


    /// <summary>
    /// Provides information for a completed batch validation.
    /// </summary>
    [Guid("EA3BE26E-56C9-49B8-9E25-81762A5DFACE")]
    [ClassInterface(ClassInterfaceType.None)]
    [ComImport()]
    public class RevBatchRunInfoClass : RevBatchRunInfo, IRevBatchRunInfo {
        /// <summary>
        /// Initializes start time to now.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.DateTime Start();

        /// <summary>
        /// Initializes completion time to now.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern System.DateTime Stop();

        /// <summary>
        /// Initializes the internal stored values from the input rowbuffer.
        /// </summary>
        /// <param name="RowBuffer">Specifies the input RowBuffer that contains properties to initialize from.</param>
        /// <param name="ipFields">Specifies the input fields that is used to obtain the name of each field in RowBuffer.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InitializeFromRowBuffer([In, MarshalAs(UnmanagedType.Interface)] IRowBuffer RowBuffer, [In, MarshalAs(UnmanagedType.Interface)] IFields ipFields);

        /// <summary>
        /// Initializes the internal stored values from the input property set.
        /// </summary>
        /// <param name="ipProps">Specifies the input IPropertySet that contains properties to initialize from.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InitializeWithProperties([In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipProps);

        /// <summary>
        /// Writes the BatchRunInfo properties to the RowBuffer.
        /// </summary>
        /// <param name="RowBuffer">Specifies the input RowBuffer that receives properties.</param>
        /// <param name="ipFields">Specifies the input fields that is used to obtain the name of each field in RowBuffer.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void WriteToRowBuffer([In, MarshalAs(UnmanagedType.Interface)] IRowBuffer RowBuffer, [In, MarshalAs(UnmanagedType.Interface)] IFields ipFields);

        /// <summary>
        /// Writes the BatchRunInfo properties to the PropertySet.
        /// </summary>
        /// <param name="ipProps">Specifies the input IPropertySet that receives properties.</param>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void WriteToProperties([In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipProps);
    }
}
