/*
 * Wraps the COM numeric-domain coclass as a runtime-callable wrapper. Creating an instance makes
 * the COM object identified by the Guid, and every extern call is forwarded to it. The high limit
 * is exchanged as a flag-and-value pair through SetHighLimit and GetHighLimit. Cloning, XML
 * serialization and stream persistence run on the same single COM object as the domain calls.
 */
namespace ESRI.ArcGIS.Geoprocessing
{

    using System;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS;
    using Microsoft.Win32;
    using ESRI.ArcGIS.esriSystem;
    using ESRI.ArcGIS.Geodatabase;
    using ESRI.ArcGIS.Geometry;
    using ESRI.ArcGIS.Display;


    /// <summary>
    /// new uses the Guid as the CLSID of the COM object to create. Because no class interface is
    /// generated, members are reached through the listed interfaces.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [Guid("ADDDE180-3922-48F7-87C8-342FFAE41161")]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPNumericDomainClass : GPNumericDomain, IGPDomain, IGPNumericDomain, IClone, IXMLSerialize, IPersistStream
    {
        /// <summary>
        /// Membership is reported as an IGPMessage rather than a bool, so the caller reads the
        /// returned message object to learn the result.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In()][MarshalAs(UnmanagedType.Interface)] IGPValue Value);
        /// <summary>
        /// The limit travels as two parts. The setter takes the flag and the number together, while
        /// the getter returns the double and writes the flag to its out parameter, so read both
        /// together.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void SetHighLimit([In()]  bool allowHighLimit, double HighLimit);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern double GetHighLimit(out bool allowHighLimit);
        /// <summary>
        /// Returns an IClone interface pointer that callers cast back, for example to
        /// IGPNumericDomain.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In()][MarshalAs(UnmanagedType.Interface)] IClone src);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In()][MarshalAs(UnmanagedType.Interface)] IClone other);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In()][MarshalAs(UnmanagedType.Interface)] IClone other);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In()][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In()][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        /// <summary>
        /// Load and Save read and write the object's state through a COM IStream supplied by the
        /// caller. A nonzero fClearDirty is the COM true value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Load([In()][MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save([In()][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);
        /// <summary>
        /// The size is returned through the _ULARGE_INTEGER out struct rather than as a return
        /// value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
    }
}
