/*
 * Exposes a creatable COM collection class to managed code. Constructing it creates the COM object
 * named by the Guid, and the runtime routes each extern member to that object. Add, Insert,
 * Remove, Replace, get_Element and Count therefore all read and change one list held on the COM
 * side. Items cross as raw IUnknown pointers, and the same object can also write itself to and
 * read itself from XML serialization data.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.CompilerServices;

namespace ESRI.ArcGIS.esriSystem
{
    [
        Guid("8F2B6061-AB00-11D2-87F4-0000F8751720"),
        ClassInterface(ClassInterfaceType.None),
        TypeLibType(TypeLibTypeFlags.FCanCreate),
        ComImport()
    ]
    public class ArrayClass : ESRI.ArcGIS.esriSystem.Array, IArray, ESRI.ArcGIS.esriSystem.IArray2, IXMLSerialize
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Add([In][MarshalAs(UnmanagedType.IUnknown)]object unk);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Insert([In]int Index, [In][MarshalAs(UnmanagedType.IUnknown)]object unk);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Remove([In]int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void RemoveAll();
        public extern virtual int Count { [MethodImpl(MethodImplOptions.InternalCall)] get; }
        /// <summary>
        /// Returns the stored item as a bare IUnknown, so callers must cast it to the interface
        /// they expect.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        [return: MarshalAs(UnmanagedType.IUnknown)]
        public extern virtual object get_Element([In]int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Replace([In]int Index, [In][MarshalAs(UnmanagedType.IUnknown)]object unk);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Serialize([In][MarshalAs(UnmanagedType.Interface)]IXMLSerializeData data);
        [MethodImpl(MethodImplOptions.InternalCall)]
        public extern virtual void Deserialize([In][MarshalAs(UnmanagedType.Interface)]IXMLSerializeData data);
    }
}
