/*
 * Imports a COM interface that manages a list of IPropertySet objects. Add appends one, Insert
 * places one at an index, Remove drops one by index, and RemoveAll drops them all.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), Guid("93FC737F-8C92-4C92-B0D7-75E71FD753C9"), TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    public interface IPropertySetArray
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Remove([In] int Index);
        [MethodImpl(MethodImplOptions.InternalCall)]
        void RemoveAll();
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Add([In, MarshalAs(UnmanagedType.Interface)] IPropertySet pPropertySet);
        /// <summary>
        /// Insert takes the integer position first and the property set second, while Add takes
        /// only the set.
        /// </summary>
        [MethodImpl(MethodImplOptions.InternalCall)]
        void Insert([In] int Index, [In, MarshalAs(UnmanagedType.Interface)] IPropertySet pPropertySet);
    }
}
