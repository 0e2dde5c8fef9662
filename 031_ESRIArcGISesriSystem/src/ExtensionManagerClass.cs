/*
 * Exposes a creatable COM extension manager to .NET as a runtime-callable wrapper. Each member is
 * an extern InternalCall stub, so the runtime forwards the call through the matching COM interface
 * and the work is done in the native object. ClassInterfaceType.None means no class interface is
 * generated, so callers reach these members through the five listed interfaces. UID arguments and
 * results cross as COM interface pointers, and object arguments are marshaled as VARIANTs.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System;
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, Guid("6120BC0A-3D90-4274-97CA-713C41F1FAFF"), ClassInterface(ClassInterfaceType.None), TypeLibType(TypeLibTypeFlags.FCanCreate)]
    public class ExtensionManagerClass : ExtensionManager, IExtensionManager, IExtensionManagerAdmin, ISupportErrorInfo, IJITExtensionManager
    {
        [MethodImpl(MethodImplOptions.InternalCall), SpecialName][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern UID get_ExtensionCLSID([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)][return: MarshalAs(UnmanagedType.Interface)]
        public virtual extern IExtension FindExtension([In, MarshalAs(UnmanagedType.Struct)] object nameOrID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void StartupExtensions([In, MarshalAs(UnmanagedType.Interface)] UID componentCategory, [In, MarshalAs(UnmanagedType.Interface)] UID jitCategory, [In, MarshalAs(UnmanagedType.Struct)] ref object initializationData);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void ShutdownExtensions();
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void AddExtension([In, MarshalAs(UnmanagedType.Interface)] UID ExtensionCLSID, [In, MarshalAs(UnmanagedType.Struct)] ref object initializationData);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InterfaceSupportsErrorInfo([In] ref Guid riid);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsLoaded([In, MarshalAs(UnmanagedType.Interface)] UID pID);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void RemoveExtension([In, MarshalAs(UnmanagedType.Interface)] IExtension pExtension);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern void InsertExtension([In, MarshalAs(UnmanagedType.Interface)] UID pExtCLSID, [In, MarshalAs(UnmanagedType.Interface)] IExtension pExtension);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public virtual extern bool IsExtensionEnabled([In, MarshalAs(UnmanagedType.Interface)] UID pExtCLSID);
    }
}
