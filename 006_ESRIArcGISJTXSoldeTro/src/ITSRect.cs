/*
 * Declares the managed view of a COM rectangle object whose implementation is native, so every
 * call here crosses into unmanaged code through a dual interface. Callers can bind early through
 * the vtable or late through IDispatch using the DispIds. Declaration order fixes the vtable slots
 * and each DispId fixes the late-bound member, so reordering, inserting or renumbering members
 * misroutes calls. The interface has no bodies, so nothing here checks arguments or state.
 */
using System;
using System.Runtime.InteropServices;
using System.Runtime.InteropServices.ComTypes;

namespace ESRI.ArcGIS.JTX.SoldeTro
{
    [ComVisible(true), 
    ComImport, 
    Guid("E395283F-CAA3-4446-BAF7-5041BDD5138C"), 
    InterfaceType(ComInterfaceType.InterfaceIsDual)]
    public interface ITSRect : ESRI.ArcGIS.JTX.SoldeTro.ITSObject
    {
        /// <summary>
        /// ID sits in the 0x60010000 DispId block, while every other member uses 0x60020000 onward,
        /// so it keeps the first slot ahead of them.
        /// </summary>
        [DispId(1610743808)]
        int ID { [DispId(1610743808)]get; }
        [DispId(1610809344)]
        int bottom { [DispId(1610809344)]get; }
        [DispId(1610809345)]
        void createUnion(
            [In, MarshalAs(UnmanagedType.Interface)]
             ESRI.ArcGIS.JTX.SoldeTro.ITSRect rect);
        [DispId(1610809346)]
        void createIntersection(
            [In, MarshalAs(UnmanagedType.Interface)]
             ESRI.ArcGIS.JTX.SoldeTro.ITSRect rect);
        [DispId(1610809347)]
        bool encloses(
            [In, MarshalAs(UnmanagedType.Interface)]
             ESRI.ArcGIS.JTX.SoldeTro.ITSRect inputRect);
        /// <summary>
        /// Getter and setter share one DispId, as COM property accessors do; they are told apart by
        /// invoke kind, not by number.
        /// </summary>
        [DispId(1610809348)]
        int height { [DispId(1610809348)]get; 
            [DispId(1610809348)]
            set;
        }
        [DispId(1610809350)]
        bool intersects(
            [In, MarshalAs(UnmanagedType.Interface)]
             ESRI.ArcGIS.JTX.SoldeTro.ITSRect inputRect);
        [DispId(1610809351)]
        bool isNull();
        [DispId(1610809352)]
        int left { [DispId(1610809352)]get; }
        [DispId(1610809353)]
        void moveTo(
            [In]int x, 
            [In]int y);
        [DispId(1610809354)]
        void resize(
            [In]int resizeToWidth, 
            [In]int resizeToHeight);
        [DispId(1610809355)]
        int right { [DispId(1610809355)]get; }
        [DispId(1610809356)]
        void setRect(
            [In]int left, 
            [In]int top, 
            [In]int right, 
            [In]int bottom);
        [DispId(1610809357)]
        int top { [DispId(1610809357)]get; }
        [DispId(1610809358)]
        int width { [DispId(1610809358)]get; 
            [DispId(1610809358)]
            set;
        }
        [DispId(1610809360)]
        bool within(
            [In]int pointX, 
            [In]int pointY);
        [DispId(1610809361)]
        int x { [DispId(1610809361)]get; 
            [DispId(1610809361)]
            set;
        }
        [DispId(1610809363)]
        int y { [DispId(1610809363)]get; 
            [DispId(1610809363)]
            set;
        }

    }
}
