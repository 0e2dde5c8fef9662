/*
 * Exposes a registered COM class as a creatable .NET type: constructing it asks COM to create the
 * object named by the class Guid, and each extern member is a bodiless stub the runtime forwards
 * to that object through the interface that declares it. No state lives on the managed side, so
 * the layer name, definition query, time info, filters and keyed properties are all held by the
 * COM object. Strings cross as BSTR, values as VARIANT and objects as interface pointers, and a
 * failing HRESULT returns as an exception.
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
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("97DC82DE-2709-4964-8D58-6B36666347B0")]
#pragma warning disable 169
    public class RevFeatureServiceLayerResourceClass : RevFeatureServiceLayerResource, IRevResource, IRevResourceContainer, IPersist, IPersistStream, IXMLSerialize, IClone, IRevResourceName, IRevResourceProperties, IRevLayerResource
    {
        /// <summary>
        /// These extern properties have no managed body either, so each read is answered by the COM
        /// object.
        /// </summary>
        public virtual extern object Resource { get; }
        public virtual extern reviewerResourceType ResourceType { get; }
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern IConstructableResourceFilter GetDefaultFilter();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void RemoveAllFilters();
        /// <summary>
        /// Filter sets added here can only be dropped together by RemoveAllFilters; no member
        /// removes a single set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void AddFilterSet([In, MarshalAs(UnmanagedType.Interface)] IRevResourceFilterSet ipFilterSet);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Reset();
        /// <summary>
        /// The result is marshaled as a bare IUnknown and arrives as object, so callers cast it to
        /// the interface they expect, and a cast the COM object does not support throws
        /// InvalidCastException.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        virtual public extern Object Next();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void GetClassID([Out] out Guid pClassID);
        /// <summary>
        /// The public GetClassID serves IPersist and any interface without its own mapping, while
        /// this explicit one answers calls made through IPersistStream; both reach the same COM
        /// object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        extern void IPersistStream.GetClassID([Out] out Guid pClassID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void IsDirty();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Load([In, MarshalAs(UnmanagedType.Interface)] IStream pstm);
        /// <summary>
        /// fClearDirty is a COM BOOL carried as int, so zero means false and any other value true.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Save([In, MarshalAs(UnmanagedType.Interface)] IStream pstm, [In] int fClearDirty);
        /// <summary>
        /// The size comes back in an unsigned 64-bit _ULARGE_INTEGER struct, not a .NET long.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void GetSizeMax([Out] out _ULARGE_INTEGER pcbSize);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Serialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Deserialize([In, MarshalAs(UnmanagedType.Interface)] IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern IClone Clone();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Assign([In, MarshalAs(UnmanagedType.Interface)] IClone src);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool IsEqual([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool IsIdentical([In, MarshalAs(UnmanagedType.Interface)] IClone other);
        /// <summary>
        /// varProperty is marshaled as a VARIANT, so it must be a value COM can carry in one, such
        /// as a number, string, boolean or COM object; other .NET types cannot be converted at the
        /// call.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void AddResourceProperty([In, MarshalAs(UnmanagedType.BStr)] string bstrKey, [In, MarshalAs(UnmanagedType.Struct)] object varProperty);
        /// <summary>
        /// The stored VARIANT is converted back to a matching .NET type, so the caller casts the
        /// returned object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Struct)]
        virtual public extern object GetResourceProperty([In, MarshalAs(UnmanagedType.BStr)] string bstrKey);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void SetLayerName([In, MarshalAs(UnmanagedType.BStr)] string bstrLayerName);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        virtual public extern string GetLayerName();
        /// <summary>
        /// The definition query crosses as a BSTR and is kept by the COM object; nothing here
        /// parses or checks it.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void SetDefinitionQuery([In, MarshalAs(UnmanagedType.BStr)] string bstrLayerDefQuery);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        virtual public extern string GetDefinitionQuery();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void SetTimeInfo([In, MarshalAs(UnmanagedType.Interface)] ITimeInstant ipTimeInstant);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern ITimeInstant GetTimeInfo();
    }

#pragma warning restore 169

}
