/*
 * Wraps a creatable COM node for a tree of resources and operations. AddResource and AddOperation
 * take child interfaces, the Find methods look one up by a BSTR name, and the Get methods return
 * enumerators. The runtime forwards each call to one COM instance, so children added here are what
 * ToJSONObject and the enumerators later see.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("C5F365F0-9AC8-4872-AFD0-E9383AFF0F2E"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class CoRESTResourceClass : CoRESTResource, IRESTResource
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IJSONObject ToJSONObject();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AddResource([In][MarshalAs(UnmanagedType.Interface)] IRESTResource r);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void AddOperation([In][MarshalAs(UnmanagedType.Interface)] IRESTOperation o);
        /// <summary>
        /// The name is marshalled as a BSTR, and the COM side decides what comes back when no child
        /// matches.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IRESTResource FindChildResource([In][MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IRESTOperation FindChildOperation([In][MarshalAs(UnmanagedType.BStr)] string Name);
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IEnumRESTResource GetResources();
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.Interface)]
        public extern virtual IEnumRESTOperation GetOperations();
    }
}
