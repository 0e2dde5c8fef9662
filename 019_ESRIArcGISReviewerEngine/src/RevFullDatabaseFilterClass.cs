/*
 * Wraps a creatable COM filter class whose extern members all forward to the object made from its
 * Guid. Because it implements IRevResourceFilter, an instance can be passed to the Compare method
 * of this or another filter. It also supports stream and XML persistence and cloning, so a
 * configured filter can be saved, restored or copied through those interfaces.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.ReviewerEngine;
using ESRI.ArcGIS.Geodatabase;
using esriGeodatabase = ESRI.ArcGIS.Geodatabase;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("03D1AC9E-D2E4-4E34-8121-F85C4C379FD3")]
    [ClassInterface(ClassInterfaceType.None)]
#pragma warning disable 169
    public class RevFullDatabaseFilterClass : RevFullDatabaseFilter, IRevFullDatabaseFilter, IRevResourceFilter, IRevTableBasedFilter, IPersist, IPersistStream, IXMLSerialize, IClone
    {
        /// <summary>
        /// Compare accepts any IRevResourceFilter, not only this class, and returns the COM
        /// object's answer marshaled to a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool Compare([In, MarshalAs(UnmanagedType.Interface)] IRevResourceFilter ipOtherResourceFilter);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void GetClassID([Out] out Guid pClassID);
        /// <summary>
        /// This explicit implementation takes calls made through IPersistStream, and the public
        /// GetClassID takes those made through IPersist.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID([Out] out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is an int standing for a COM BOOL, where zero means false.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void GetSizeMax([Out] out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        /// <summary>
        /// Callers must cast the IClone returned here to reach the filter interfaces.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }

#pragma warning restore 169

}
