/*
 * Wraps a geometry check configuration COM object. It is initialized from an IRevCheckConfig and
 * can hold child configurations of its own type, so configurations form a tree. It builds a where
 * clause for any resource that implements IRevResource, such as the resource wrappers.
 */
using System;
using ESRI.ArcGIS.ReviewerEngine;
using ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [ComImport]
    [ClassInterface(ClassInterfaceType.None)]
    [Guid("B8DD5BDF-332B-4E4D-890C-99F21A64CEA0")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
#pragma warning disable 169
    public class RevGeometryCheckConfigClass : RevGeometryCheckConfig, IRevGeometryCheckConfig
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Initialize([In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig iprevCheckConfig);
        /// <summary>
        /// The child is typed as IRevGeometryCheckConfig, so another instance of this class can be
        /// nested.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void AddChildConfig([In, MarshalAs(UnmanagedType.Interface)] IRevGeometryCheckConfig pRevGeometryCheckConfig);
        /// <summary>
        /// Children come back as an untyped IArray, so each element must be cast to
        /// IRevGeometryCheckConfig.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern IArray GetChildConfig();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        virtual public extern string GetWhereClause([In, MarshalAs(UnmanagedType.Interface)] IRevResource ipRevResource);
    }
#pragma warning restore 169
}
