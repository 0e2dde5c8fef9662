/*
 * Exposes a COM list of 32-bit integers that can be appended to, inserted into at an index,
 * removed from by index, or cleared.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.InteropServices;

    [Guid("54F9FFB6-E91F-11D2-9F81-00C04F8ECE27")]
    [TypeLibType(TypeLibTypeFlags.FOleAutomation)]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    [ComImport()]
    public interface ILongArray
    {
        void Remove([In] int Index);
        void RemoveAll();
        void Add([In] int Element);
        void Insert([In] int Index, [In] int Element);
    }
}
