/*
 * Wraps a creatable COM check class that only exposes a configuration updater whose single method
 * forwards to the COM object.
 */
using ESRI.ArcGIS.esriSystem;
using System;
using System.Runtime.CompilerServices;
using System.Runtime.InteropServices;
using ESRI.ArcGIS.ReviewerEngine;

namespace ESRI.ArcGIS.ReviewerEngine
{
    [ComImport]
    [TypeLibType(TypeLibTypeFlags.FCanCreate)]
    [Guid("CA5C29E2-18C9-4702-92A5-6AC810B27181")]
    [ClassInterface(ClassInterfaceType.None)]
#pragma warning disable 169
    public class RevGeoOnGeoCheckClass : RevGeoOnGeoCheck, IRevCheckConfigUpdater
    {
        /// <summary>
        /// The method returns nothing, so any outcome is visible only through the objects passed
        /// in, with the old settings given as an IPropertySet.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        virtual public extern void Update_9_2_ToCurrent([In, MarshalAs(UnmanagedType.Interface)] IPropertySet ipOldConfig, [In, MarshalAs(UnmanagedType.Interface)] IRevCheckConfig ipConfigToUpdate);
    }
#pragma warning restore 169
}
