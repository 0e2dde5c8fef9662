/*
 * Declares an IUnknown-based COM interface for editing a list of VARIANT elements by index:
 * removing one or all, appending and inserting.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.InteropServices;
    
    
    [Guid("3A10189D-0377-4DDF-8C05-A2672AF6A403")]
    [TypeLibType(((short)(TypeLibTypeFlags.FOleAutomation)))]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IVariantArray {

        void Remove([In()] int Index);

        void RemoveAll();

        void Add([In()] [MarshalAs(UnmanagedType.Struct)] object Element);

        void Insert([In()] int Index, [In()] [MarshalAs(UnmanagedType.Struct)] object Element);
    }
}
