/*
 * Exposes a COM list of 64-bit integers with append, insert, remove-at-index and clear; indexes
 * stay 32-bit int while elements are long.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("0AC34DFD-1B24-4EC5-9B38-0E09444B33C4")]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [ComImport()]
    public interface ILongLongArray
    {
        void Remove([In] int Index);
        void RemoveAll();
        void Add([In] long Element);
        void Insert([In] int Index, [In] long Element);
    }
}
