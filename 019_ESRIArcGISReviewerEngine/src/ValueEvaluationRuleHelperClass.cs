/*
 * Wraps the creatable native value-evaluation helper: constructing the class creates the COM
 * object whose CLSID is in its Guid attribute, and each extern member forwards to that object. The
 * SetTo methods take bounds or a single value together with an integer error type and a BSTR
 * status string, and Validate tests one double. The persistence, XML serialization and IClone
 * members come from the esriSystem interfaces the class implements.
 */
namespace ESRI.ArcGIS.ReviewerEngine
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    using ESRI.ArcGIS.esriSystem;

    [Guid("B6EDB385-2C54-4493-8D39-86454C9B2D21")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [ClassInterface(ClassInterfaceType.None)]
    public class ValueEvaluationRuleHelperClass : IValueEvaluationRuleHelper, ValueEvaluationRuleHelper, IPersist, IPersistStream, IXMLSerialize, IClone
    {
        /// <summary>
        /// The upper bound comes before the lower, the reverse of a usual (min, max) pair. Passing
        /// (0, 10) gives an upper of 0 and a lower of 10.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetToLegalRange([In] double lUpper, [In] double lLower, [In] int lErrorType, [In, MarshalAs(UnmanagedType.BStr)] string sRevStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetToProhibitedRange([In] double lUpper, [In] double lLower, [In] int lErrorType, [In, MarshalAs(UnmanagedType.BStr)] string sRevStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetToLegalMaximum([In] double lUpper, [In] int lErrorType, [In, MarshalAs(UnmanagedType.BStr)] string sRevStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetToLegalMinimum([In] double lLower, [In] int lErrorType, [In, MarshalAs(UnmanagedType.BStr)] string sRevStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetToExcludedValue([In] double lExcludedValue, [In] int lErrorType, [In, MarshalAs(UnmanagedType.BStr)] string sRevStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void SetToRequiredValue([In] double lRequiredValue, [In] int lErrorType, [In, MarshalAs(UnmanagedType.BStr)] string sRevStatus);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool Validate([In] double lValue);

        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out Guid pClassID);
        /// <summary>
        /// Both IPersist and IPersistStream declare GetClassID, so this explicit implementation
        /// binds IPersistStream's own slot separately from the public IPersist method.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID(out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is an int flag rather than a bool, matching the native parameter.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The size is written through an out _ULARGE_INTEGER, the COM 64-bit unsigned integer
        /// struct.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }
}
