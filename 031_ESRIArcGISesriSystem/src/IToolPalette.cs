/*
 * Declares a read-only, IUnknown-based COM interface. It exposes a palette's item count, its items
 * by position as strings, its column count and two boolean display flags.
 */
namespace ESRI.ArcGIS.esriSystem {
    using System.Runtime.CompilerServices;
    using System.Runtime.InteropServices;
    
    
    [Guid("5678B14A-102B-493F-BADB-1A83AE8A3830")]
    [TypeLibType(((short)(TypeLibTypeFlags.FOleAutomation)))]
    [ComImport()]
    [InterfaceType(ComInterfaceType.InterfaceIsIUnknown)]
    public interface IToolPalette {

        [DispId(1610678272)]
        int PaletteItemCount {
            get;
        }

        /// <summary>
        /// IndexerName names the indexer's accessor get_PaletteItem instead of get_Item, and each
        /// item comes back from COM as a BSTR.
        /// </summary>
        [IndexerName("PaletteItem")]
        [DispId(1610678273)]
        string this[[In()] int pos] {
            [return: MarshalAs(UnmanagedType.BStr)]
            get;
        }

        [DispId(1610678274)]
        int PaletteColumns {
            get;
        }

        [DispId(1610678275)]
        bool MenuStyle {
            get;
        }

        [DispId(1610678276)]
        bool TearOff {
            get;
        }
    }
}
