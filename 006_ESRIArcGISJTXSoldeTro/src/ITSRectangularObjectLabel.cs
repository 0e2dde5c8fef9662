/*
 * Declares a COM label object with a rectangular box, exposed to .NET as a dual interface whose
 * implementation is native. Its members fall into DispId blocks starting at 0x60010000,
 * 0x60020000, 0x60030000 and 0x60040000: identity first, then kind tests and user data, then
 * geometry and ownership, then per-mil values. Declaration order sets the vtable layout for
 * early-bound calls. Inserting, removing or moving a member shifts every later slot and misroutes
 * calls.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComVisible(true), 
    ComImport, 
    Guid("24127E7F-44C6-4ED8-A740-376E089206FE"), 
    InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ITSRectangularObjectLabel : ESRI.ArcGIS.JTX.SoldeTro.ITSLabel
    {
        [DispId(1610743808)]
        int ID { [DispId(1610743808)]get; }
        /// <summary>
        /// The twelve is* tests take no arguments and each return a bool across COM; which of them
        /// report true is decided by the native object.
        /// </summary>
        [DispId(1610809344)]
        bool isConnector();
        [DispId(1610809345)]
        bool isConnectorLabel();
        [DispId(1610809346)]
        bool isEdge();
        [DispId(1610809347)]
        bool isEdgeLabel();
        [DispId(1610809348)]
        bool isGraph();
        [DispId(1610809349)]
        bool isGraphLabel();
        [DispId(1610809350)]
        bool isGraphManager();
        [DispId(1610809351)]
        bool isLabel();
        [DispId(1610809352)]
        bool isNode();
        [DispId(1610809353)]
        bool isNodeLabel();
        [DispId(1610809354)]
        bool isPathEdge();
        [DispId(1610809355)]
        bool isPathNode();
        [DispId(1610809356)]
        int userField { [DispId(1610809356)]get; [DispId(1610809356)]set; }
        /// <summary>
        /// Marshalled as a VARIANT, so the value given may be a plain value or a COM-visible object.
        /// </summary>
        [DispId(1610809358)]
        object userObject { [DispId(1610809358)][return: MarshalAs(UnmanagedType.Struct)] get; [DispId(1610809358)][param: MarshalAs(UnmanagedType.Struct)] set; }
        /// <summary>
        /// When inOwnCoordSystem is omitted, false is passed, so C# callers get that setting unless
        /// they pass true. The same default applies to getOffset, move, moveTo, resize and
        /// setOffset.
        /// </summary>
        [DispId(1610874880)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSRect getBoundingRect(
            [Optional, DefaultParameterValue(false), In]bool inOwnCoordSystem);
        [DispId(1610874881)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSSize getOffset(
            [Optional, DefaultParameterValue(false), In]bool inOwnCoordSystem);
        [DispId(1610874882)]
        int height { [DispId(1610874882)]get; 
            [DispId(1610874882)]
            set;
        }
        [DispId(1610874884)]
        bool move(
            [In]int dx, 
            [In]int dy, 
            [Optional, DefaultParameterValue(false), In]bool inOwnCoordSystem);
        [DispId(1610874885)]
        bool moveTo(
            [In]int x, 
            [In]int y, 
            [Optional, DefaultParameterValue(false), In]bool inOwnCoordSystem);
        /// <summary>
        /// Interface-typed results are marshalled as COM interface pointers wrapped in runtime
        /// callable wrappers, and a null pointer from native code arrives as null.
        /// </summary>
        [DispId(1610874886)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph graph { [DispId(1610874886)][return: MarshalAs(UnmanagedType.Interface)] get; }
        /// <summary>
        /// The name is marshalled as a BSTR in both directions.
        /// </summary>
        [DispId(1610874887)]
        string name { [DispId(1610874887)][return: MarshalAs(UnmanagedType.BStr)] get; [DispId(1610874887)]set; }
        [DispId(1610874889)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSConnector ownerConnector { [DispId(1610874889)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874890)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDEdge ownerEdge { [DispId(1610874890)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874891)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDGraph ownerGraph { [DispId(1610874891)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874892)]
        ESRI.ArcGIS.JTX.SoldeTro.ITSDNode ownerNode { [DispId(1610874892)][return: MarshalAs(UnmanagedType.Interface)] get; }
        [DispId(1610874893)]
        bool resize(
            [In]int width, 
            [In]int height, 
            [Optional, DefaultParameterValue(false), In]bool inOwnCoordSystem);
        [DispId(1610874894)]
        bool setOffset(
            [In]int offsetX, 
            [In]int offsetY, 
            [Optional, DefaultParameterValue(false), In]bool inOwnCoordSystem);
        /// <summary>
        /// Getter and setter share one DispId, and the next member's DispId skips one number, as
        /// with the other read-write properties here.
        /// </summary>
        [DispId(1610874895)]
        int x { [DispId(1610874895)]get; [DispId(1610874895)]set; }
        [DispId(1610874897)]
        int y { [DispId(1610874897)]get; [DispId(1610874897)]set; }
        [DispId(1610874899)]
        int width { [DispId(1610874899)]get; 
            [DispId(1610874899)]
            set;
        }
        /// <summary>
        /// perMilX and perMilY are 16-bit, matching the Int16 arguments of setPerMil, so only
        /// values from -32768 to 32767 can be expressed.
        /// </summary>
        [DispId(1610940416)]
        Int16 perMilX { [DispId(1610940416)]get; }
        [DispId(1610940417)]
        Int16 perMilY { [DispId(1610940417)]get; }
        [DispId(1610940418)]
        void setPerMil(
            [In]Int16 perMilX, 
            [In]Int16 perMilY);
    }
}
