/*
 * Imports a COM interface with one query: IsProductInstalled takes an esriProductInstalled value
 * and returns a bool.
 */
namespace ESRI.ArcGIS.esriSystem
{
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;

    [ComImport, InterfaceType(ComInterfaceType.InterfaceIsIUnknown), TypeLibType(TypeLibTypeFlags.FOleAutomation), Guid("673B47DC-3CDF-4131-BA1B-5261CD171EF7")]
    public interface IProductInstalled
    {
        [MethodImpl(MethodImplOptions.InternalCall)]
        bool IsProductInstalled([In] esriProductInstalled ProductInstalled);
    }
}
