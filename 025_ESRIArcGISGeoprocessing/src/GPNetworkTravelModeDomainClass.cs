/*
 * Wraps a COM coclass for use from .NET. Constructing the class creates the COM object registered
 * under its Guid, and the runtime routes each extern method to that object's implementation of the
 * matching interface. The wrapper holds no managed state of its own. Cloning, XML serialization,
 * stream persistence, membership checks and adding or deleting travel-mode unit types all act on
 * that one underlying COM object.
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
    /// FCanCreate lets callers instantiate this coclass directly with new. ClassInterfaceType.None
    /// means no class interface is generated, so callers reach the members through the implemented
    /// interfaces.
    /// </summary>
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ComImport()]
    [Guid("0A738C61-B00B-4E48-8CAF-632BEEA46BB8")]
    [ClassInterface(ClassInterfaceType.None)]
    public class GPNetworkTravelModeDomainClass : GPNetworkTravelModeDomain, IClone, IXMLSerialize, IPersistStream, IGPDomain, IGPNetworkTravelModeDomain
    {

        /// <summary>
        /// The result is marshaled as a COM interface pointer and typed only as IClone, so callers
        /// cast it to the interface they need.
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
        /// <summary>
        /// Serialize and Deserialize exchange the object's state through the caller-supplied
        /// IXMLSerializeData rather than returning a value.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Serialize([In()][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Deserialize([In()][MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// GetClassID, IsDirty, Load, Save and GetSizeMax implement IPersistStream. Save's
        /// fClearDirty is a COM BOOL passed as an int, so any nonzero value means true.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetClassID(out System.Guid pClassID);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void IsDirty();
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Load([In()][MarshalAs(UnmanagedType.Interface)] IStream pstm);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void Save([In()][MarshalAs(UnmanagedType.Interface)] IStream pstm, [In()] int fClearDirty);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void GetSizeMax(out ESRI.ArcGIS.esriSystem._ULARGE_INTEGER pcbSize);
        /// <summary>
        /// The outcome of the membership check comes back as an IGPMessage object, not a bool, so
        /// callers inspect the returned message.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IGPMessage MemberOf([In()][MarshalAs(UnmanagedType.Interface)] IGPValue Value);
        /// <summary>
        /// AddType and DeleteType take the unit-type enum by value and return nothing. A failing
        /// COM call therefore surfaces as an exception rather than a return code.
        /// </summary>
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void AddType([In()]  ESRI.ArcGIS.Geodatabase.esriNetworkTravelModeUnitsDomainType Type);
        [System.Runtime.CompilerServices.MethodImplAttribute(System.Runtime.CompilerServices.MethodImplOptions.InternalCall)]
        public virtual extern void DeleteType([In()]  ESRI.ArcGIS.Geodatabase.esriNetworkTravelModeUnitsDomainType Type);
    }
}
