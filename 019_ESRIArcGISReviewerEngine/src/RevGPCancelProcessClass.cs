/*
 * Wraps a COM object that serves both as a progress and cancel handle for a run and as an
 * ICancelProcessDialog. Because of the second interface, an instance can be passed as the cancel
 * dialog argument of the geometry check collection's ExecuteChecks. Initialize receives the
 * geoprocessing messages and the ITrackCancel that the object works with, so it is meant to be set
 * up before the stepping and Continue calls.
 */
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;

using ESRI.ArcGIS.esriSystem;
using esriSys = ESRI.ArcGIS.esriSystem;
using ESRI.ArcGIS.Geodatabase;
using esriGeodatabase = ESRI.ArcGIS.Geodatabase;
using ESRI.ArcGIS.ReviewerEngine;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [ComImport]
    [Guid("DD8733D4-53C2-4A10-8464-6742636216E4")]
    [ClassInterface(ClassInterfaceType.None)]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
#pragma warning disable 169
    public class RevGPCancelProcessClass : RevGPCancelProcess, IRevGPCancelProcess, ICancelProcessDialog
	{
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Initialize([In, MarshalAs(UnmanagedType.Interface)] esriGeodatabase.IGPMessages ipGPMessages, [In, MarshalAs(UnmanagedType.Interface)] ITrackCancel ipTrackCancel);
        /// <summary>
        /// OffsetPosition passes an int in and returns the int result from the COM object.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern int OffsetPosition([In] int lngOffSetPosition);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Step();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void ResetCount();
        /// <summary>
        /// Continue has no MarshalAs, so the default COM boolean conversion turns the object's
        /// answer into a bool.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern bool Continue();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void SetMessage([In, MarshalAs(UnmanagedType.BStr)] string sMessage);
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Show();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Hide();
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void SetStatus([In, MarshalAs(UnmanagedType.BStr)] string sStatus);
    }

#pragma warning restore 169

}
