/*
 * Wraps a creatable COM factory whose calls the runtime forwards to native code. CategoryID can
 * only be set, never read back, so callers must keep their own copy of the UID, and CreateNext
 * hands each result back as a bare IUnknown that must be cast.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("A8253EB1-9381-11D2-8521-0000F875B9C6"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class CategoryFactoryClass : CategoryFactory, ICategoryFactory
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object CreateNext();
        public extern virtual UID CategoryID { [MethodImpl(MethodImplOptions.InternalCall)] [param: In, MarshalAs(UnmanagedType.Interface)] set; }
    }
}
