/*
 * Wraps a native COM domain object that is reached through several interfaces: the domain
 * interfaces, IClone for copying and comparing, IXMLSerialize for XML, and IPersistStream for
 * binary streams. Each member is an extern InternalCall, so calls are forwarded to the COM object
 * created from the Guid, and failing HRESULTs surface as COMException.
 */
using System;
using System.Runtime.InteropServices;
using ESRI.ArcGIS;
namespace ESRI.ArcGIS.Geoprocessing
{
    /// <summary>
    /// ComImport class for interface IDataElementDomain
    /// </summary>
    [Guid("B6F39D28-C6F6-45B4-A60C-2601A11BE4BD")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport]
    public class DataElementDomainClass : IDataElementDomain, ESRI.ArcGIS.Geodatabase.IGPDomain, ESRI.ArcGIS.esriSystem.IClone, ESRI.ArcGIS.esriSystem.IXMLSerialize, ESRI.ArcGIS.esriSystem.IPersistStream, DataElementDomain
    {
        #region Adapted methods
    
        /// <summary>
        /// The copy comes back typed as IClone, so it must be cast to IDataElementDomain or
        /// IGPDomain before domain methods can be called on it.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IClone Clone();
    
        /// <summary>
        /// Only the src pointer goes in; Assign returns nothing, so the result is seen on this
        /// object afterward.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Assign([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone src);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual bool IsEqual([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone other);
    
        /// <summary>
        /// Sits beside IsEqual with the same argument, and both return VARIANT_BOOL converted to a
        /// managed bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual bool IsIdentical([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IClone other);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Serialize([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Deserialize([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IXMLSerializeData data);
    
        /// <summary>
        /// The CLSID is written into the out Guid, so callers need no initial value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void GetClassID(out Guid pClassID);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void IsDirty();
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Load([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IStream pstm);
    
        /// <summary>
        /// fClearDirty is an int, following the COM BOOL convention in which any nonzero value
        /// means true, so pass 1 or 0.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void Save([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.esriSystem.IStream pstm, [In] int fClearDirty);
    
        /// <summary>
        /// The out struct receives the size reported by the native side and needs no prior
        /// initialization.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
    
        /// <summary>
        /// The check's outcome comes back as an IGPMessage object rather than as a bool.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.Geodatabase.IGPMessage MemberOf([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue Value);
    
        /// <summary>
        /// AddType and DeleteType each take the type name as a single BSTR.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void AddType([MarshalAs(UnmanagedType.BStr), In] string Type);
    
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public extern virtual void DeleteType([MarshalAs(UnmanagedType.BStr), In] string Type);
    
        /// <summary>
        /// The array's elements come out of get_Element as untyped objects that must be cast.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual ESRI.ArcGIS.esriSystem.IArray MakeList([MarshalAs(UnmanagedType.Interface), In] ESRI.ArcGIS.Geodatabase.IGPValue pValue);
    
        #endregion
    }
}
