/*
 * Exposes a native COM object that describes one geoprocessing parameter. The ComImport and Guid
 * attributes make `new GPParameterInfoClass()` create that object by its class ID, and each member
 * is an extern InternalCall stub that the runtime forwards to the matching interface slot. As a
 * result, no parameter state lives on the managed side. Name, display name, category, data type,
 * direction, parameter type, choice list and value are read through a cast to IGPParameterInfo2 or
 * IGPParameterInfo3. IGPParameterInfo3 also carries a domain and an IGPParameterInfos collection,
 * the type wrapped by GPParameterInfosClass. Cloning, stream persistence and XML serialization all
 * act on the same native instance.
 */
#pragma warning disable 1591

namespace ESRI.ArcGIS.Geoprocessing
{

    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS;

    /// <summary>
    /// The coclass GPParameterInfoClass
    /// </summary>
    [Guid("D3595417-981C-4AB2-94D5-9F973E08B65B")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class GPParameterInfoClass : IGPParameterInfo, GPParameterInfo, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IPersistStream, ESRI.ArcGIS.esriSystem.IXMLSerialize, IGPParameterInfo2, IGPParameterInfo3
    {
        /// <summary>
        /// The result is typed as IClone, so callers cast it back to an IGPParameterInfo interface
        /// before reading any parameter fields from the copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern ESRI.ArcGIS.esriSystem.IClone Clone();

        /// <summary>
        /// Copies state from src into this native object; src crosses as a COM interface pointer,
        /// not as a managed object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IClone src);

        /// <summary>
        /// The comparison runs inside the native object, so .NET Equals and == on the wrapper play
        /// no part in the result.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IClone other);

        /// <summary>
        /// IsIdentical is a separate native test from IsEqual and goes to its own IClone slot.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IClone other);

        /// <summary>
        /// This one public method serves the GetClassID slot that IPersistStream inherits; the
        /// class ID it reports lets a stream reader recreate the right type.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();

        /// <summary>
        /// Reads back what Save wrote, so the stream must be positioned where that Save began for
        /// the data to line up.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IStream pstm);

        /// <summary>
        /// fClearDirty is a COM BOOL carried as an int: nonzero clears the dirty flag after
        /// writing, and zero leaves it set, for example when saving a copy.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);

        /// <summary>
        /// Reports the upper bound in bytes that Save may write, as an unsigned 64-bit value in
        /// _ULARGE_INTEGER, so a stream can be sized before saving.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);

        /// <summary>
        /// Writes the parameter into the XML data object; Deserialize below reads the same layout
        /// back into this instance.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([MarshalAs(UnmanagedType.Interface)][In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);

        /// <summary>
        /// The IGPParameterInfo2 properties are explicit implementations, reachable only after a
        /// cast to IGPParameterInfo2; strings cross as COM BSTRs in both directions.
        /// </summary>
        extern string IGPParameterInfo2.Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IGPParameterInfo2.DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IGPParameterInfo2.Category { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IGPParameterInfo2.DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        /// <summary>
        /// Direction and ParameterType are plain enums with no MarshalAs, so they pass by value as
        /// integers.
        /// </summary>
        extern esriGPParameterDirection IGPParameterInfo2.Direction { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        extern esriGPParameterType IGPParameterInfo2.ParameterType { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        extern ESRI.ArcGIS.esriSystem.IStringArray IGPParameterInfo2.ChoiceList { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameterInfo2.Value { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// IGPParameterInfo3 is a separate COM interface with its own slots, so its same-named
        /// properties need their own explicit declarations; both sets go to the one native object.
        /// </summary>
        extern string IGPParameterInfo3.Name { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IGPParameterInfo3.DisplayName { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IGPParameterInfo3.Category { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern string IGPParameterInfo3.DataType { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.BStr)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.BStr)] set; }

        extern esriGPParameterDirection IGPParameterInfo3.Direction { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        extern esriGPParameterType IGPParameterInfo3.ParameterType { [MethodImpl(MethodImplOptions.InternalCall)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In] set; }

        extern ESRI.ArcGIS.esriSystem.IStringArray IGPParameterInfo3.ChoiceList { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        extern ESRI.ArcGIS.Geodatabase.IGPValue IGPParameterInfo3.Value { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// Domain exists only on IGPParameterInfo3 and is passed as a COM interface pointer in both
        /// directions.
        /// </summary>
        extern ESRI.ArcGIS.Geodatabase.IGPDomain IGPParameterInfo3.Domain { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// Links this parameter to an IGPParameterInfos collection, so one parameter description
        /// can hold a list of others of the GPParameterInfosClass kind.
        /// </summary>
        extern IGPParameterInfos IGPParameterInfo3.ParameterInfo { [MethodImpl(MethodImplOptions.InternalCall)] [return: MarshalAs(UnmanagedType.Interface)] get; [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }

        /// <summary>
        /// Passes another parameter's name as a BSTR, so the link is made by name string rather
        /// than by an IGPParameterInfo reference.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddDependency([MarshalAs(UnmanagedType.BStr)][In] string paramName);
    }
}
#pragma warning restore 1591
