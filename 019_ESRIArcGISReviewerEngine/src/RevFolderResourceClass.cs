/*
 * Wraps another creatable COM class in the same way, with every member an extern stub forwarded to
 * the object created from the class Guid. It implements the resource, container, persistence, XML
 * serialization, cloning and resource-name interfaces. Unlike the feature service layer wrapper,
 * it does not implement IRevResourceProperties or IRevLayerResource, so callers holding it cannot
 * set a layer name, definition query or keyed properties through it.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.ReviewerEngine;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [ComImport]
    [Guid("5B123104-234F-4A70-8D20-9CC7F3158F4E")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
#pragma warning disable 169
    public class RevFolderResourceClass : RevFolderResource, IRevResource, IRevResourceContainer, IPersist, IPersistStream, IXMLSerialize, IClone, IRevResourceName
	{
        public virtual extern object Resource { get; }
        public virtual extern reviewerResourceType ResourceType { get; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern IConstructableResourceFilter GetDefaultFilter();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void RemoveAllFilters();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void AddFilterSet([In, MarshalAs(UnmanagedType.Interface)] IRevResourceFilterSet ipFilterSet);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Reset();
        /// <summary>
        /// Next yields a bare IUnknown as object, so each returned item must be cast to the
        /// interface the caller needs.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        virtual public extern Object Next();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void GetClassID([Out] out Guid pClassID);
        /// <summary>
        /// This explicit form answers calls made through IPersistStream, while the public
        /// GetClassID answers IPersist.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID([Out] out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL passed as int, so any non-zero value means true.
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
        /// Clone's result is typed only as IClone, so the caller casts it to the resource
        /// interfaces it wants to use.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        /// <summary>
        /// IsEqual and IsIdentical are two separate calls and the COM object decides what each one
        /// tests.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
    }
#pragma warning restore 169
    
}
