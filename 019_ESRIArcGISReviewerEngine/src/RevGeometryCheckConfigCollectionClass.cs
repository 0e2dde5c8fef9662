/*
 * Wraps a COM collection that holds geometry check configurations and runs them as one batch.
 * Configs are added one by one, or dropped all at once with Clear. ExecuteChecks takes the
 * environment settings, a cancel dialog, a result enumerator and a processing error collection,
 * and returns a string. GetTotalRecordsValidated and GetSqliteDBPath read values from the COM
 * object afterwards.
 */
using System;
using ESRI.ArcGIS.ReviewerEngine;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.esriSystem;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [ComImport]
     [Guid("0DA0EAF7-167A-48E5-A290-D8024DC7143A")]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [ClassInterface(ClassInterfaceType.None)]
#pragma warning disable 169
    public class RevGeometryCheckConfigCollectionClass : RevGeometryCheckConfigCollection, IRevGeometryCheckConfigCollection
    {
        /// <summary>
        /// AddConfig takes the IRevGeometryCheckConfig interface that RevGeometryCheckConfigClass
        /// implements.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void AddConfig([In, MarshalAs(UnmanagedType.Interface)] IRevGeometryCheckConfig ipRevGeoCheckConfig);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern int GetCount();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern int GetTotalRecordsValidated();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Clear();
        /// <summary>
        /// The configurations come back as an untyped IArray, so elements need a cast.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        virtual public extern IArray GetAllConfigs();
        /// <summary>
        /// lNumberErrs crosses as a plain int and revExecutionContext as an enum value. All other
        /// arguments are interface pointers, and the result is returned as a BSTR string.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        virtual public extern string ExecuteChecks([In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipEnvironProps, [In, MarshalAs(UnmanagedType.Interface)] ICancelProcessDialog ipCancelProcessDialog, [In, MarshalAs(UnmanagedType.Interface)] IRevResultEnum ipResultEnum, [In, MarshalAs(UnmanagedType.Interface)] IPLTSProcessingErrorCollection ipProcErrors, [In] int lNumberErrs, [In] reviewerExecutionContext revExecutionContext);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.BStr)]
        virtual public extern string GetSqliteDBPath();
    }
#pragma warning restore 169
}
